#!/usr/bin/env bash
# Runs a command with the map-site and ad-page stand-in (stubs/site) as its HTTP proxy, then stops the stand-in.
here=$(cd "$(dirname "$0")" && pwd)
port=${SITE_PORT:-18080}
dotnet build -nologo -v q "$here/site" >/dev/null || exit 1
dotnet "$here/site/bin/Debug/net10.0/site.dll" "$port" >/dev/null &
server=$!
trap 'kill $server' EXIT
until (echo >"/dev/tcp/127.0.0.1/$port") 2>/dev/null; do sleep 0.2; done
http_proxy=http://127.0.0.1:$port "$@"
