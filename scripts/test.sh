#!/usr/bin/env bash
# Builds the whole suite (suite.sln), starts the services (scripts/services.sh), and runs every test assembly with
# xunit's console runner under Mono and Xvfb. Prints "N passed, N failed" and exits non-zero on any failure.
set -euo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
cd "$ROOT"
dotnet build suite.sln -nologo -v:q -clp:ErrorsOnly
bash scripts/services.sh start
eval "$(bash scripts/services.sh env)"
RUNNER=$(ls "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
mapfile -t DLLS < <(ls out/*.Tests.dll out/*/*.Tests.dll tests/*/bin/Debug/net48/*.Tests.dll 2>/dev/null | sort -u)
RESULTS=$(mktemp -d)
status=0
for dll in "${DLLS[@]}"; do
  name=$(basename "$dll" .dll)
  echo "== $name"
  bash scripts/services.sh reload    # each part's tests begin on the seeded databases
  xml=$RESULTS/$name.xml
  (cd "$(dirname "$dll")" && exec setsid timeout 1200 xvfb-run -a -s "-screen 0 1280x1024x24" \
      mono "$RUNNER" "$(basename "$dll")" -noshadow -parallel none -xml "$xml") &
  pid=$!
  # Mono may stay alive after the summary when the embedded Firebird client still holds its threads: once the
  # results are written, the run is over, and its exit is not waited for
  while kill -0 $pid 2>/dev/null; do
    if [ -s "$xml" ] && [ $(( $(date +%s) - $(stat -c %Y "$xml") )) -ge 10 ]; then kill -- -$pid 2>/dev/null; break; fi
    sleep 2
  done
  wait $pid 2>/dev/null || true
  [ -s "$xml" ] || { echo "$name: no results (the run died or timed out)"; status=1; }
done
python3 - "$RESULTS" <<'PY' || status=1
import glob, sys, xml.etree.ElementTree as ET
p = f = s = 0
for x in glob.glob(sys.argv[1] + '/*.xml'):
    for a in ET.parse(x).getroot().iter('assembly'):
        p += int(a.get('passed', 0)); f += int(a.get('failed', 0)) + int(a.get('errors', 0)); s += int(a.get('skipped', 0))
print(f'{p} passed, {f} failed, {s} skipped')
sys.exit(1 if f else 0)
PY
exit $status
