#!/usr/bin/env bash
# Builds everything (native stand-ins in stubs/ included) and runs every test project under Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
for s in stubs/*/build.sh; do [ -f "$s" ] && bash "$s"; done
dotnet build All.slnx -nologo -v q
rc=0
for t in tests/*/*.csproj tests/*/*.vbproj; do
  [ -f "$t" ] || continue
  # Mono's WinForms has crashed a test host now and then: a failing project is run once more.
  timeout -k 10 600 xvfb-run -a dotnet test "$t" --no-build -nologo ||
    { echo "== $t failed; running it once more"; pkill -f testhost.net48 || true; timeout -k 10 600 xvfb-run -a dotnet test "$t" --no-build -nologo || rc=1; }
done
exit $rc
