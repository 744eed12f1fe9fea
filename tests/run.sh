#!/usr/bin/env bash
# Builds the program and its tests and runs the tests under Mono on a virtual display with a
# window manager (SendKeys needs an active window); prints "N passed, N failed" at the end.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build ErtragswertverfahrenDetail.Tests.vbproj -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: *//')/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
export LANG=de_DE.UTF-8 MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" sh -c "openbox >/dev/null 2>&1 & sleep 1; mono '$runner' bin/Debug/net48/ErtragswertverfahrenDetail.Tests.dll -parallel none -noshadow $*" | tee /tmp/xunit-output.txt || true
summary=$(grep -E "Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+" /tmp/xunit-output.txt | tail -1)
total=$(echo "$summary" | sed -E 's/.*Total: ([0-9]+).*/\1/')
failed=$(echo "$summary" | sed -E 's/.*Failed: ([0-9]+).*/\1/')
errors=$(echo "$summary" | sed -E 's/.*Errors: ([0-9]+).*/\1/')
skipped=$(echo "$summary" | sed -E 's/.*Skipped: ([0-9]+).*/\1/')
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"
[ "$((failed + errors))" -eq 0 ] && [ "$total" -gt 0 ]
