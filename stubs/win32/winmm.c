/* Stand-in for winmm.dll's mciSendStringA on a PC that has no CD drive and no other MCI device:
   every command naming a device gets the error Windows gives for a device it does not know. */
#include <string.h>

#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_MISSING_COMMAND_STRING 267

unsigned int mciSendStringA(const char *commande, char *retour, unsigned int tailleretour, int fenetre)
{
	if (retour && tailleretour > 0) *retour = 0;
	return commande && commande[strspn(commande, " ")] ? MCIERR_INVALID_DEVICE_NAME : MCIERR_MISSING_COMMAND_STRING;
}
