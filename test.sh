#!/bin/bash
# Builds everything and runs every test: the C# libraries' tests, then the program's tests on a fresh
# machine folder (stubs/win32/machine.sh), all under mono (and Xvfb where there is no display).
set -e
cd "$(dirname "$0")"
make -s -C stubs/win32
dotnet build WindowsApplication29.sln -nologo -v q -clp:NoSummary
xunit="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48"
x=; [ -n "$DISPLAY" ] || x="xvfb-run -a"
$x mono "$xunit/xunit.console.exe" tests/RefEdit.Tests/bin/Debug/net48/RefEdit.Tests.dll tests/AxRefEdit.Tests/bin/Debug/net48/AxRefEdit.Tests.dll
m=$(mktemp -d)/machine
stubs/win32/machine.sh "$m" WindowsApplication29/bin/Debug/net48 tests/WindowsApplication29.Tests/bin/Debug/net48 "$xunit" -- \
	mono "c:/Program Files/WindowsApplication29/xunit.console.exe" "c:/Program Files/WindowsApplication29/WindowsApplication29.Tests.dll" -noshadow -noappdomain
