#!/usr/bin/env bash
# Builds the program and the tests, then runs the tests with the xunit console runner under mono,
# in the stand-ins' set-up (stubs/run.sh). Needs an X display (DISPLAY).
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build tests/Timer.Tests/Timer.Tests.vbproj -nologo -v q
out=tests/Timer.Tests/bin/Debug/net48
timeout 900 bash stubs/run.sh "$out/xunit.console.exe" "$out/Timer.Tests.dll" -parallel none -noappdomain
