#!/bin/bash
# Builds the program, the stand-ins and the tests, then runs the tests under Mono, inside Xvfb
# when no display is set.
set -eo pipefail
cd "$(dirname "$0")/.."
export MONO_IOMAP=all
export FONTCONFIG_FILE="$PWD/fonts.conf"
if [ -z "$DISPLAY" ]; then exec xvfb-run -a -s "-screen 0 1280x1024x24" bash "$0" "$@"; fi
dotnet build SmartIBankSQLClientSocket.sln -nologo -v q
PACKAGES=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
set +e
mono "$PACKAGES/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" \
    tests/bin/Debug/net48/SmartIBankSQLClientSocket.Tests.dll -parallel none -noappdomain "$@" | tee /tmp/xunit-$$.out
STATUS=${PIPESTATUS[0]}
set -e
# The closing line: "N passed, N failed" from the runner's summary.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/xunit-$$.out |
    awk '{ printf "%d passed, %d failed, %d skipped\n", $1 - $2 - $3 - $4, $2 + $3, $4 }'
rm -f /tmp/xunit-$$.out
exit $STATUS
