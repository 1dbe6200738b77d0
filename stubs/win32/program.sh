#!/bin/sh
# Stand-in for the outside programs that the program starts and this PC lacks: Internet Explorer, the Control
# Panel (control.exe), rundll32.exe and the maker's updaters Liveaction.exe and Liveaction2.exe. machine.sh puts
# it at each one's path; started with any arguments, it shows nothing and ends.
exit 0
