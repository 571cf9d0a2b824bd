#!/usr/bin/env bash
# Builds the program, the stand-ins and the tests, then runs the tests with Mono under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build stubs/Concentratore/Concentratore.vbproj -nologo -v q
dotnet build tests/MovMag.Tests.vbproj -nologo -v q
runner=$(ls -d ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
out=$(mktemp)
rc=0
MONO_IOMAP=all xvfb-run -a mono "$runner" tests/bin/Debug/net48/MovMag.Tests.dll -noshadow -parallel none "$@" | tee "$out" || rc=$?
# The plain closing line: N passed, N failed.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" |
  awk '{ printf "%d passed, %d failed, %d skipped\n", $1-$2-$3-$4, $2+$3, $4 }'
rm -f "$out"
exit $rc
