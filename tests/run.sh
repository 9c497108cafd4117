#!/usr/bin/env bash
# Builds the program, its stand-ins and the tests, then runs every test under Xvfb with the
# module's pseudo serial port (stubs/with-module.sh; each test starts the stand-ins it needs)
# and an empty home folder, so the user's INI is not touched.
set -eo pipefail
cd "$(dirname "$0")/.."
bash .ci/install.sh
dotnet build tests/EasyZDOUT.Tests/EasyZDOUT.Tests.vbproj
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
home=$(mktemp -d)
trap 'rm -rf "$home"' EXIT
status=0
HOME=$home stubs/with-module.sh --no-module xvfb-run -a mono "$runner" tests/EasyZDOUT.Tests/bin/Debug/net48/EasyZDOUT.Tests.dll -noshadow "$@" | tee "$home/out" || status=$?
grep -o 'Total: [0-9]*, Errors: [0-9]*, Failed: [0-9]*' "$home/out" | awk -F'[:,] *' '{print $2 - $4 - $6 " passed, " $4 + $6 " failed"}'
exit $status
