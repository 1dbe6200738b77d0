#!/bin/bash
# Starts the program on the Windows machine stand-in: machine/ (beside this script) is the PC, drive c: its
# subfolder "c:" (see stubs/win32/machine.sh). Build first (README).
cd "$(dirname "$0")"
make -s -C stubs/win32
exec stubs/win32/machine.sh machine WindowsApplication29/bin/Debug/net48 -- \
	mono "c:/Program Files/WindowsApplication29/WindowsApplication29.exe"
