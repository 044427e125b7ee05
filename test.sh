#!/usr/bin/env bash
# Installs what the build and the tests need, builds DartCount and its tests, runs the tests.
set -eu
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y mono-complete xvfb xauth
fi
dotnet build tests/DartCount.Tests.vbproj -c Release
runner=tests/bin/Release/net48/xunit.console.exe
set +e
# The settings and colours the tests keep go to a folder of their own.
export XDG_DATA_HOME="$(mktemp -d)" XDG_CONFIG_HOME="$(mktemp -d)"
timeout 900 xvfb-run -a mono "$runner" tests/bin/Release/net48/DartCount.Tests.dll -parallel none | tee /tmp/dartcount-tests.log
status=${PIPESTATUS[0]}
set -e
# The plain closing line: N passed, N failed.
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' /tmp/dartcount-tests.log |
    { read -r total errors failed skipped; echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"; }
exit "$status"
