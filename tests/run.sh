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
HOME=$(mktemp -d) MONO_IOMAP=all timeout 600 xvfb-run -a mono "$runner" tests/bin/Debug/net48/WindowsApplication1.Tests.dll
