#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, then runs the tests with Mono under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build stubs/Concentratore/Concentratore.vbproj -nologo -v q
dotnet build tests/MovMag.Tests.vbproj -nologo -v q
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
trap 'pkill -f "$PWD/stubs/Concentratore/bin" || true' EXIT
MONO_IOMAP=all xvfb-run -a mono "$runner" tests/bin/Debug/net48/MovMag.Tests.dll -noshadow -parallel none "$@"
