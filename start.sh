#!/usr/bin/env bash
# Builds the web client and the time service stand-in, then serves both under Mono's ASP.NET
# (fastcgi-mono-server4 behind nginx) at http://localhost/frmtime.aspx and /timeservice.
set -euo pipefail
cd "$(dirname "$0")"
here=$(pwd)
dotnet build src -nologo -v q
dotnet build stubs/timeservice -nologo -v q
mkdir -p host/run
[ -f host/run/nginx.pid ] && nginx -p "$here" -c host/nginx.conf -s stop 2>/dev/null || true
[ -f host/run/mono.pid ] && kill "$(cat host/run/mono.pid)" 2>/dev/null || true
sleep 1
nohup fastcgi-mono-server4 --applications="/:$here/src,/timeservice:$here/stubs/timeservice" \
    --socket=tcp:127.0.0.1:9000 > host/run/mono.log 2>&1 &
echo $! > host/run/mono.pid
nginx -p "$here" -c host/nginx.conf
for _ in $(seq 60); do
    curl -sf -o /dev/null http://localhost/frmtime.aspx && { echo "Serving http://localhost/frmtime.aspx"; exit 0; }
    sleep 1
done
echo "The page did not come up; see host/run/mono.log" >&2
exit 1
