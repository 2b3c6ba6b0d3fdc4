#!/usr/bin/env bash
# Builds the add-in, the stand-ins and the tests, then runs the tests under Mono and Xvfb with a
# settings folder of their own. Usage: bash tests/run.sh [xunit.console options, e.g. -method NAME]
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/Stubs.slnx -nologo -v q
dotnet build tests/FenveDex.Tests.vbproj -nologo -v q
runner="$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net472)/xunit.console.exe"
export MONO_IOMAP=all XDG_CONFIG_HOME="$(mktemp -d)"
log="$(mktemp)"
set +e
timeout 1200 xvfb-run -a -s "-screen 0 1400x900x24" mono "$runner" tests/bin/FenveDex.Tests.dll -parallel none -noshadow "$@" | tee "$log"
status=${PIPESTATUS[0]}
set -e
summary=$(grep -E "Total: [0-9]+" "$log" | tail -1)
total=$(sed -E 's/.*Total: ([0-9]+).*/\1/' <<<"$summary")
failed=$(sed -E 's/.*Failed: ([0-9]+).*/\1/' <<<"$summary")
errors=$(sed -E 's/.*Errors: ([0-9]+).*/\1/' <<<"$summary")
skipped=$(sed -E 's/.*Skipped: ([0-9]+).*/\1/' <<<"$summary")
echo "$((total - failed - skipped)) passed, $((failed + errors)) failed"
exit "$status"
