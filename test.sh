#!/bin/bash
# Builds everything and runs the tests under Mono and Xvfb; fails when a test fails.
set -e
cd "$(dirname "$0")"
. ./build.sh
# The runner is copied beside the tests, so that Application.StartupPath is the tests' folder.
RUNNER="${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48"
cp "$RUNNER"/* tests/bin/Debug/net48/
cd tests/bin/Debug/net48
set +e
xvfb-run -a mono xunit.console.exe SelreBex.Tests.dll -noappdomain | tee xunit.log
RESULT=${PIPESTATUS[0]}
awk '/Total:/ { gsub(",", ""); print "xunit: " $3 - $7 - $9 " passed, " $7 " failed, " $9 " skipped" }' xunit.log
exit $RESULT
