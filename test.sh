#!/usr/bin/env bash
# Builds everything (native stand-ins in stubs/ included) and runs every test project under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
for s in stubs/*/build.sh; do [ -f "$s" ] && bash "$s"; done
dotnet build All.slnx -nologo -v q
rc=0
log=$(mktemp)
for t in tests/*/*.csproj tests/*/*.vbproj; do
  [ -f "$t" ] || continue
  # Mono's WinForms has crashed a test host now and then: a failing project is run once more.
  timeout -k 10 600 xvfb-run -a dotnet test "$t" --no-build -nologo | tee "$log.1" ||
    { echo "== $t failed; running it once more"; pkill -f testhost.net48 || true
      timeout -k 10 600 xvfb-run -a dotnet test "$t" --no-build -nologo | tee "$log.1" || rc=1; }
  cat "$log.1" >> "$log"
done
# One closing line over all projects.
{ grep -hE '^(Passed|Failed)!' "$log" || true; } | sed -E 's/.*Failed: *([0-9]+), Passed: *([0-9]+).*/\2 \1/' |
  awk '{p += $1; f += $2} END {printf "tests: %d passed, %d failed\n", p, f}'
rm -f "$log" "$log.1"
exit $rc
