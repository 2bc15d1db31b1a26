#!/usr/bin/env bash
# Starts the stand-ins the program talks to (SQL Server, the storefront import service, mail, UPS),
# all on 127.0.0.1, then the program itself. Without a DISPLAY it runs on a virtual screen (Xvfb)
# whose number DATASYNC_SCREEN gives (default :99). Data stays in DATASYNC_DATA (default ~/.dataSync).
set -eu -o pipefail
cd "$(dirname "$0")"
. .ci/setup
data=${DATASYNC_DATA:-$HOME/.dataSync}
mkdir -p "$data/sql" "$data/mail"
pids=()
trap 'kill "${pids[@]}" 2>/dev/null || true' EXIT
bin() { echo "stubs/$1/bin/Debug/net48/$1.exe"; }
mono "$(bin SqlServer)" --port 14330 --data "$data/sql" --schema 001_dataSync/sql & pids+=($!)
mono "$(bin Storefront)" --port 8085 --user wsiuser@mail.example --password YOUR_WSI_PASSWORD & pids+=($!)
mono "$(bin Smtp)" --port 2525 --dir "$data/mail" & pids+=($!)
[ -f "$(bin Ups)" ] && { mono "$(bin Ups)" --port 8091 & pids+=($!); }
for port in 14330 8085 2525; do
  for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
done
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=${DATASYNC_SCREEN:-:99}
  Xvfb "$DISPLAY" -screen 0 1280x1024x24 & pids+=($!)
  sleep 1
fi
# The program writes its labels to c:\VelroRia\<order>.gif; Mono takes that as a file name in the
# working folder, so the program runs in the data folder.
exe=$PWD/001_dataSync/src/bin/Debug/net48/dataSync.exe
cd "$data" && mono "$exe"
