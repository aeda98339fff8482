#!/usr/bin/env bash
# The one test command: installs what is missing, builds every part, starts an X display (when
# none is set), the SQL Server stand-in and the web host, runs all tests, then stops them.
set -eu -o pipefail
cd "$(dirname "$0")"
./setup.sh
./build.sh
started_x=
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :97 -screen 0 1280x1024x24 >/dev/null 2>&1 & started_x=$!
  export DISPLAY=:97
  for _ in $(seq 50); do [ -e /tmp/.X11-unix/X97 ] && break; sleep 0.1; done
fi
export NTLM_USER_FILE="$PWD/stubs/sqlserver/ntlm_user"
cleanup() {
  webhost/stop.sh
  stubs/sqlserver/stop.sh
  [ -z "$started_x" ] || kill "$started_x" 2>/dev/null || true
}
trap cleanup EXIT
stubs/sqlserver/start.sh
webhost/start.sh
status=0
for t in tests/CSTests tests/VBTests; do
  dotnet test "$t" -nologo 2>&1 | tee -a /tmp/test-output.$$ || status=1
done
passed=$(grep -o 'Passed: *[0-9]*' /tmp/test-output.$$ | awk '{s+=$2} END {print s+0}')
failed=$(grep -o 'Failed: *[0-9]*' /tmp/test-output.$$ | awk '{s+=$2} END {print s+0}')
rm -f /tmp/test-output.$$
echo "$passed passed, $failed failed"
exit $status
