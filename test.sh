#!/bin/bash
# Builds the program and its tests, then runs the tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build tests/RENSATONET.Tests.vbproj -nologo -v q
# The program is written for the Japanese culture (dates yyyy/MM/dd); Mono takes it from LANG.
export MONO_IOMAP=all LANG=ja_JP.UTF-8
# Mono's file dialog opens on the desktop folder and stops on a message where it is missing.
mkdir -p "$HOME/Desktop"
status=0
xvfb-run -a mono "$HOME/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" tests/bin/Debug/net48/RENSATONET.Tests.dll -parallel none -noshadow | tee /tmp/rensato-tests.log || status=$?
grep -o "Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*, Skipped: [0-9]*" /tmp/rensato-tests.log | awk -F'[:,] *' '{print $2-$6-$8 " passed, " $6+$4 " failed, " $8 " skipped"}'
exit $status
