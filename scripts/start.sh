#!/usr/bin/env bash
# Starts the program: MariaDB with the schema and seed, then UniStudent.exe under Mono from the
# lower-case folder /tmp/unistudent with EvreniaSetup.ini and the EvreNia stand-in's settings beside it.
# Arguments are passed to the program (a user name signs in without the dialog).
set -euo pipefail
ROOT=$(cd "$(dirname "$0")/.." && pwd)
APP=${UNISTUDENT_APP_DIR:-/tmp/unistudent}
PORT=${UNISTUDENT_DB_PORT:-3307}
"$ROOT/scripts/db.sh" "${UNISTUDENT_DB_DIR:-$ROOT/.run/db}" "$PORT"
dotnet build "$ROOT/UniStudent/src/UniStudent.vbproj" -v q -nologo -clp:ErrorsOnly
mkdir -p "$APP"
cp -r "$ROOT"/UniStudent/src/bin/Debug/net48/. "$APP"/
sed -i "s/^ServerName=.*/ServerName=127.0.0.1;Port=$PORT/" "$APP/EvreniaSetup.ini"
cd "$APP"
RUN=(mono UniStudent.exe "$@")
if [ -z "${DISPLAY:-}" ]; then RUN=(xvfb-run -a -s "-screen 0 1366x768x24" "${RUN[@]}"); fi
LANG=vi_VN.UTF-8 MONO_IOMAP=all exec "${RUN[@]}"
