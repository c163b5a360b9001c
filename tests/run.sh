#!/usr/bin/env bash
# Builds the setup and its tests, starts the setup-site stand-in serving the built exe, runs the
# tests in an X display with a Desktop of their own, then stops the stand-in.
set -e
cd "$(dirname "$0")/.."
dotnet build tests
runner=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
stubs/setupsite.sh src/bin/Debug/net48/WindowsApplication1.exe & site=$!
trap 'kill $site' EXIT
sleep 1
# Xvfb sometimes can't be reached just after a machine starts: its errors are shown, and the run is
# tried again, up to three times, only when the tests could not open the display.
set -o pipefail
log=$(mktemp)
for try in 1 2 3; do
    status=0
    HOME=$(mktemp -d) MONO_IOMAP=all timeout 600 xvfb-run -a -e /dev/stderr mono "$runner" tests/bin/Debug/net48/WindowsApplication1.Tests.dll 2>&1 | tee "$log" || status=$?
    grep -q 'Could not open display' "$log" || exit $status
done
exit 1
