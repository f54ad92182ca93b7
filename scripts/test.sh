#!/usr/bin/env bash
# Builds everything and runs the tests against a private MariaDB (port 3308, or UNISTUDENT_TEST_PORT), from a lower-case folder
# (the program lower-cases its folder before it reads EvreniaSetup.ini). Ends with "N passed, N failed".
# Arguments go to the xunit runner (e.g. -class UniStudent.Tests.LoginTests).
set -euo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
OUT=${UNISTUDENT_TEST_DIR:-/tmp/unistudent-test}
export UNISTUDENT_ROOT="$ROOT"

dotnet build "$ROOT/tests/UniStudent.Tests.vbproj" -v q -nologo -clp:ErrorsOnly
if [ -f "$OUT/db/mysqld.pid" ]; then kill "$(cat "$OUT/db/mysqld.pid")" 2>/dev/null || true; sleep 2; fi
rm -rf "$OUT"; mkdir -p "$OUT"
cp -r "$ROOT"/tests/bin/Debug/net48/. "$OUT"/
RUNNER=$(dirname "$(find "$(dotnet nuget locals global-packages -l | sed 's/^[^:]*: //')/xunit.runner.console/2.9.3" -name xunit.console.exe -path '*net48*' | head -1)")
cp -r "$RUNNER"/. "$OUT"/
PORT=${UNISTUDENT_TEST_PORT:-3308}
"$ROOT/scripts/db.sh" --fresh "$OUT/db" "$PORT" >/dev/null
sed "s/^ServerName=.*/ServerName=127.0.0.1;Port=$PORT/" "$ROOT/UniStudent/src/EvreniaSetup.ini" > "$OUT/EvreniaSetup.ini"
cp "$ROOT/stubs/EvreNia/EvreNiaServer.ini" "$OUT/"
cd "$OUT"
set +e
# Mono now and then crashes natively before the runner writes its results: then once more, on a fresh database.
for TRY in 1 2; do
  LANG=vi_VN.UTF-8 MONO_IOMAP=all timeout 2400 xvfb-run -a mono xunit.console.exe UniStudent.Tests.dll -noshadow -noappdomain -parallel none -nologo -xml results.xml "$@"
  RC=$?
  if [ -f results.xml ] || [ $TRY = 2 ]; then break; fi
  echo "No results (the runner ended with $RC): running the tests again."
  "$ROOT/scripts/db.sh" --fresh "$OUT/db" "$PORT" >/dev/null
done
set -e
kill "$(cat "$OUT/db/mysqld.pid")" 2>/dev/null || true
# The results file decides: Mono may still raise an error while the runner shuts its windows down.
python3 - "$OUT/results.xml" "$RC" <<'PY'
import sys, xml.etree.ElementTree as ET
try:
    r = ET.parse(sys.argv[1]).getroot().find('assembly')
    passed, failed, errors = int(r.get('passed')), int(r.get('failed')), int(r.get('errors') or 0)
except Exception:
    print(f"0 passed, 1 failed")
    sys.exit(int(sys.argv[2]) or 1)
print(f"{passed} passed, {failed + errors} failed")
sys.exit(1 if failed + errors > 0 or passed == 0 else 0)
PY
