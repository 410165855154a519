#!/usr/bin/env bash
# Builds the stand-ins (stubs/) and the program. "bash run.sh" then starts the program with the
# device stand-in; "bash run.sh test" builds and runs the tests under Xvfb. Installs Mono and Xvfb
# when they are missing.
set -euo pipefail
cd "$(dirname "$0")"
if ! command -v mono >/dev/null || ! command -v xvfb-run >/dev/null; then
    apt-get update && apt-get install -y mono-complete xvfb xauth
fi
gcc -shared -fPIC -O2 -o stubs/libuDDE.so stubs/uDDE.c -lm
export LD_LIBRARY_PATH="$PWD/stubs${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" MONO_IOMAP=all
if [ "${1:-}" != test ]; then
    dotnet build src/mireRo.vbproj -nologo -v q
    exec mono src/bin/Debug/net48/mireRo.exe
fi
dotnet build tests/tests.vbproj -nologo -v q
runner="$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net48/xunit.console.exe"
# The tests' settings files go to a home folder of their own.
out="$(mktemp)"
status=0
(cd tests/bin/Debug/net48 && HOME="$(mktemp -d)" xvfb-run -a mono "$runner" tests.exe -noappdomain) | tee "$out" || status=$?
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" |
    while read -r total errors failed skipped; do
        echo "$((total - errors - failed - skipped)) passed, $((errors + failed)) failed, $skipped skipped"
    done
exit "$status"
