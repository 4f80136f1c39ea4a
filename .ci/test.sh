#!/usr/bin/env bash
# Builds the program and its tests, then runs the tests under Mono in a virtual display.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/MLBDataEdit.Tests.vbproj -nologo -v q
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
home=$(mktemp -d)   # My.Settings saved by the tests stay out of the user's own
cd tests/bin/Debug/net48
# The runner runs from the tests' folder, so Application.ExecutablePath (where ShowHelp finds
# HelpFile/) is this folder as it is the program's own folder when it runs.
cp -n "$(dirname "$runner")"/xunit.* .
out=$(mktemp)
status=0
HOME="$home" MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
  mono xunit.console.exe MLBDataEdit.Tests.dll -parallel none -noappdomain | tee "$out" || status=1
# xunit's summary line, restated in the plain form CI reads
awk '/Total:/ {gsub(",", ""); f=$5+$7; print $3-f-$9 " passed, " f " failed, " $9 " skipped"}' "$out"
exit $status
