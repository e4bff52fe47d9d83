#!/bin/bash
# Builds the program, its stand-ins and the tests, installs the stand-ins beside the tests, and runs
# the tests under Mono in a virtual X display. Closes with "N passed, N failed".
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
dotnet build "$root/BBSAK.slnx" -v q -nologo
dotnet build "$root/tests/BBSAK.Tests.vbproj" -v q -nologo
bin="$root/tests/bin/Debug/net48"
bash "$root/stubs/setup.sh" "$bin" > /dev/null
runner=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
cd "$bin"
set +e
timeout 1200 xvfb-run -a env MONO_IOMAP=all mono "$runner" BBSAK.Tests.dll -noshadow "$@" | tee /tmp/bbsak-tests.log
status=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/bbsak-tests.log |
  { read -r total errors failed skipped; echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed"; }
exit "$status"
