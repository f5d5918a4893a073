#!/usr/bin/env bash
# Builds, installs a fresh data folder and Mono's registry in a temporary place (its HOME) and runs
# the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
bash build.sh
nunit="$HOME/.nuget/packages/nunit.consolerunner/3.16.3/tools/nunit3-console.exe"
export XDG_CONFIG_HOME="$(mktemp -d)" MONO_IOMAP=all
export HOME="$XDG_CONFIG_HOME"
bash install.sh
log="$XDG_CONFIG_HOME/nunit.log"
set +e
xvfb-run -a mono "$nunit" bin/Tests.dll --inprocess --noresult "$@" | tee "$log"
rc=${PIPESTATUS[0]}
sed -n 's/^ *Test Count: [0-9]*, Passed: \([0-9]*\), Failed: \([0-9]*\).*/\1 passed, \2 failed/p' "$log"
exit "$rc"
