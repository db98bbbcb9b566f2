#!/usr/bin/env bash
# Prepares the machine (setup.sh: MariaDB, the attachment web server), builds and runs the tests
# under Mono and Xvfb, with a fresh local database and temp folder.
set -euo pipefail
cd "$(dirname "$0")/.."
bash setup.sh
dotnet build tests/norbelor.Tests.vbproj -nologo -v q -clp:ErrorsOnly
runner=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe)
data=$(mktemp -d)
set +e
xvfb-run -a -s "-screen 0 1024x768x24" env MONO_IOMAP=all tmp="$data" XDG_DATA_HOME="$data" \
    mono "$runner" tests/bin/Debug/net48/norbelor.Tests.dll -noshadow "$@" 2>&1 | tee "$data/out.txt"
rc=${PIPESTATUS[0]}
set -e
sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+), Skipped: ([0-9]+).*/\1 \2 \3 \4/p' "$data/out.txt" | tail -1 |
    { read -r t e f s && echo "$((t - f - s)) passed, $((f + e)) failed, $s skipped"; }
rm -rf "$data"
exit "$rc"
