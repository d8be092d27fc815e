#!/usr/bin/env bash
# Builds HLS, installs it with its data and the solver stand-ins (install.sh), then runs the tests
# under Mono in a virtual display, with a fresh home folder so that the start page's first-start
# copy runs too.
set -euo pipefail
cd "$(dirname "$0")"
./install.sh
dotnet build tests/Hollosstab.Tests -nologo -v q
export NUGET_PACKAGES="${NUGET_PACKAGES:-$HOME/.nuget/packages}" DOTNET_CLI_HOME="${DOTNET_CLI_HOME:-$HOME}"
log=$(mktemp)
status=0
HOME=$(mktemp -d) MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
  dotnet test tests/Hollosstab.Tests --no-build 2>&1 | tee "$log" || status=$?
passed=$(grep -oE 'Passed: +[0-9]+' "$log" | grep -oE '[0-9]+' | tail -1)
failed=$(grep -oE 'Failed: +[0-9]+' "$log" | grep -oE '[0-9]+' | tail -1)
echo "tests: ${passed:-0} passed, ${failed:-0} failed"
exit $status
