#!/usr/bin/env bash
# Builds the program with its tests and runs them under Mono on a virtual display (xvfb-run).
# Mono 6.8 at times aborts while it shuts down after the runner has printed its summary, so the summary decides.
set -uo pipefail
cd "$(dirname "$0")"
dotnet build RHEEDSIM.Tests.vbproj -nologo -v quiet || exit 1
cd bin/Debug/net48
log=$(mktemp)
MONO_IOMAP=all xvfb-run -a mono RHEEDSIM.Tests.exe -noColor 2>&1 | tee "$log"
read -r total errors failed < <(sed -nE 's/.*Total: ([0-9]+), Errors: ([0-9]+), Failed: ([0-9]+).*/\1 \2 \3/p' "$log")
rm -f "$log"
[ -n "${total:-}" ] || { echo "The runner printed no summary."; exit 1; }
echo "$((total - errors - failed)) passed, $((errors + failed)) failed"
[ "$total" -gt 0 ] && [ "$((errors + failed))" -eq 0 ]
