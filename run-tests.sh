#!/bin/bash
# Builds every project and runs the tests under Mono. Starts the stand-ins the tests need (stubs/start.sh)
# and stops them afterwards. Needs DISPLAY (an X server such as Xvfb) for the form tests.
set -u
cd "$(dirname "$0")"
dotnet build TeltaVik.slnx -nologo -v q || exit 1
export MONO_IOMAP=all
[ -n "${DISPLAY:-}" ] || { Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 & export DISPLAY=:99; sleep 1; }
export PATH="$PWD/stubs:$PATH" XDG_OPEN_LOG=/tmp/teltavik-stubs/xdg-open.log
bash stubs/start.sh --fresh || exit 1
trap 'bash stubs/start.sh --stop' EXIT
out=$(mktemp)
mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe \
    tests/Main.Tests/bin/Debug/net48/Main.Tests.dll -parallel none -noappdomain "$@" 2>&1 | tee "$out"
summary=$(grep -E "Total: [0-9]+" "$out" | tail -1)
[ -n "$summary" ] || { echo "0 passed, 1 failed"; exit 1; }
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$summary")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$summary")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$summary")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$summary")
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed, $skipped skipped"
[ "$((failed + errors))" = 0 ]
