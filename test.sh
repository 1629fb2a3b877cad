#!/bin/bash
# Builds everything, runs every test project with the xunit console runner under Mono and Xvfb,
# and ends with the line "N passed, N failed". Exits non-zero when a test fails.
set -o pipefail
shopt -s nullglob
cd "$(dirname "$0")"
./build.sh || exit 1
packages=${NUGET_PACKAGES:-$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')}
runner="$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe"
total=0 bad=0 status=0
# The tests write the registry (Mono keeps it in files): give them their own, not the user's.
registry=$(mktemp -d)
for dll in */tests/bin/Debug/net48/*.Tests.dll; do
  log=$(MONO_IOMAP=all MONO_REGISTRY_PATH="$registry/machine" HOME="$registry/home" timeout 900 xvfb-run -a mono "$runner" "$dll" -noshadow -parallel none 2>&1) || status=1
  echo "$log"
  summary=$(echo "$log" | grep -E 'Total: [0-9]+' | tail -1)
  [ -n "$summary" ] || { status=1; bad=$((bad + 1)); continue; }
  n() { echo "$summary" | sed -E "s/.*$1: ([0-9]+).*/\1/"; }
  total=$((total + $(n Total) - $(n Skipped)))
  bad=$((bad + $(n Failed) + $(n Errors)))
done
rm -rf "$registry"
echo "$((total - bad)) passed, $bad failed"
exit $status
