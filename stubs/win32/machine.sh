#!/bin/bash
# Stand-in for the Windows PC: lays out the machine folder DIR (drive c: is DIR/c:, HKLM in
# c:\windows\system32\config, HKCU in the user's profile), seeds the registry keys that Windows and
# Internet Explorer hold (only those missing), installs the files of each SRC folder given before "--"
# into c:\Program Files\WindowsApplication29 (those missing or newer there: the program keeps what it
# changed) with the DLL stand-ins beside them and the outside programs that it starts (program.sh), then
# runs CMD in DIR with the preload library (under xvfb-run -a, with a window manager, when there is no display).
# usage: machine.sh DIR [SRC...] [-- CMD...]
set -e
ici=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$1"; m=$(cd "$1" && pwd); shift
prog="$m/c:/Program Files/WindowsApplication29"
profil="$m/c:/Documents and Settings/User"
mkdir -p "$prog" "$profil/Desktop" "$profil/Start Menu/Programs" "$profil/My Documents" \
	"$m/c:/Documents and Settings/All Users/Start Menu/Programs" "$m/c:/windows/system32/config"
while [ $# -gt 0 ] && [ "$1" != -- ]; do cp -ru "$1"/. "$prog"/; shift; done
[ "$1" = -- ] && shift
cp "$ici"/bin/lib*.so "$prog"/
a="c:/Program Files"
for p in "$a/Internet Explorer/IEXPLORE.EXE" c:/windows/control.exe c:/windows/system32/rundll32.exe \
	"$a/WindowsApplication29/Liveaction.exe" "$a/WindowsApplication29/Liveaction2.exe"; do
	[ -e "$m/$p" ] || install -D "$ici/program.sh" "$m/$p"
done
# the system folder, where Windows finds a program named alone, on the PATH by a name without ':' (its separator)
ln -sfn c:/windows/system32 "$m/system32"

# cle RACINE CLE NOM=VALEUR... : writes the key (Mono's registry layout) when it has no values yet
cle() {
	local d="$1/$(echo "$2" | tr '\\A-Z' '/a-z')"; shift 2
	[ -e "$d/values.xml" ] && return
	mkdir -p "$d"
	{ echo "<values>"; for v in "$@"; do echo "<value name=\"${v%%=*}\" type=\"string\">${v#*=}</value>"; done; echo "</values>"; } > "$d/values.xml"
}
hklm="$m/c:/windows/system32/config/LocalMachine"
hkcu="$profil/.mono/registry/CurrentUser"
cle "$hkcu" 'Software\Microsoft\Internet Explorer' 'Download Directory=c:\Documents and Settings\User\My Documents'
cle "$hkcu" 'Software\Microsoft\Internet Explorer\Main' 'Start Page=http://www.google.fr/'
cle "$hkcu" 'Software\Microsoft\Internet Explorer\TypedURLs' 'url1=http://www.google.fr/' 'url2=http://fr.wikipedia.org/'
cle "$hkcu" 'Software\Microsoft\Windows\CurrentVersion\Run' 'ctfmon.exe=c:\windows\system32\ctfmon.exe'
cle "$hkcu" 'Software\Microsoft\Windows\CurrentVersion\RunOnce'
cle "$hklm" 'Software\Microsoft\Windows\CurrentVersion\Run' 'SoundMAXPnP=c:\Program Files\Analog Devices\SoundMAX\SMax4PNP.exe'
cle "$hklm" 'Software\Microsoft\Windows\CurrentVersion\RunOnce'
u='Software\Microsoft\Windows\CurrentVersion\Uninstall'
cle "$hklm" "$u"
cle "$hklm" "$u\\7-Zip" 'DisplayName=7-Zip 4.42' 'UninstallString=c:\Program Files\7-Zip\Uninstall.exe' 'DisplayIcon=c:\Program Files\7-Zip\7zFM.exe'
cle "$hklm" "$u\\Mozilla Firefox (2.0.0.4)" 'DisplayName=Mozilla Firefox (2.0.0.4)' 'UninstallString=c:\Program Files\Mozilla Firefox\uninstall\helper.exe' 'DisplayIcon=c:\Program Files\Mozilla Firefox\firefox.exe,0'
cle "$hklm" "$u\\VLC media player" 'DisplayName=VLC media player 0.8.6' 'UninstallString=c:\Program Files\VideoLAN\VLC\uninstall.exe' 'DisplayIcon=c:\Program Files\VideoLAN\VLC\vlc.exe'

[ $# -gt 0 ] || exit 0
cd "$m"
export PATH="$m/system32:$PATH" HOME="$profil" MONO_REGISTRY_PATH="$m/c:/windows/system32/config" MONO_IOMAP=all LD_PRELOAD="$ici/bin/winpath.so" \
	USERPROFILE='c:\Documents and Settings\User' ALLUSERSPROFILE='c:\Documents and Settings\All Users' \
	XDG_DESKTOP_DIR='c:\Documents and Settings\User\Desktop'
[ -n "$DISPLAY" ] && exec "$@"
# a window manager, as on a desktop: without one the windows are never activated (Form1_Activated)
exec xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'matchbox-window-manager -use_titlebar no 2>/dev/null & exec "$@"' sh "$@"
