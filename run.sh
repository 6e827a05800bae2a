#!/bin/bash
# Builds both parts and serves them at http://127.0.0.1:8080; "./run.sh stop" ends the servers it started.
cd "$(dirname "$0")"
if [ "$1" = stop ]; then
    kill $(cat logs/*.pid) 2>/dev/null
    rm -f logs/*.pid
    exit 0
fi
set -e
dotnet build -nologo -v q 001_sammcontroles/src/App.vbproj
dotnet build -nologo -v q 002_sammcomponentes/src/sammcomponentes.vbproj
mkdir -p logs
fastcgi-mono-server4 --socket=tcp:127.0.0.1:9000 \
    --applications=/:$PWD/001_sammcontroles/src,/componentes:$PWD/002_sammcomponentes/src > logs/fastcgi.log 2>&1 &
echo $! > logs/fastcgi.pid
nginx -p "$PWD/" -c nginx.conf -e logs/nginx-error.log
for i in $(seq 60); do
    curl -sf -o /dev/null http://127.0.0.1:8080/mob/Default.aspx && exit 0
    sleep 1
done
echo "the site did not answer; see logs/" >&2
exit 1
