#!/usr/bin/env bash
# Web host: fastcgi-mono-server4 with the four sites, each rooted at its part's src/, behind nginx
# on 127.0.0.1:8080 (scripts/nginx.conf).
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
run=$top/.run
mkdir -p "$run"
if ! (echo > /dev/tcp/127.0.0.1/9000) 2>/dev/null; then
  apps=/solrazo/:$top/001_solrazo/src,/world/:$top/004_world/src,/taldetra/:$top/006_taldetra/src,/vallavex/:$top/008_vallavex/src
  nohup fastcgi-mono-server4 "/applications=$apps" /socket=tcp:127.0.0.1:9000 > "$run/fastcgi.log" 2>&1 &
  echo $! > "$run/fastcgi.pid"
  for _ in $(seq 100); do (echo > /dev/tcp/127.0.0.1/9000) 2>/dev/null && break; sleep 0.2; done
fi
if ! (echo > /dev/tcp/127.0.0.1/8080) 2>/dev/null; then
  sed "s|@RUN@|$run|g" "$top/scripts/nginx.conf" > "$run/nginx.conf"
  nginx -c "$run/nginx.conf"
fi
