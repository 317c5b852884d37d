#!/usr/bin/env bash
# Serves the site of ASP/Site (already built) on 127.0.0.1:$SED_PORT (default 8080):
# mono-fastcgi-server4 runs the precompiled pages behind nginx. A site left running by an earlier
# call is stopped first. Logs and sockets go to .run/.
set -euo pipefail
cd "$(dirname "$0")/.."
porta="${SED_PORT:-8080}"
site="$PWD/ASP/Site"
run="$PWD/.run"
mkdir -p "$run"

for pid in "$run/fastcgi.pid" "$run/nginx.pid"; do
  [ -f "$pid" ] && kill "$(cat "$pid")" 2>/dev/null || true
  rm -f "$pid"
done
sleep 1
rm -f "$run/fastcgi.sock"

sed -e "s|@PORTA@|$porta|g" -e "s|@SITE@|$site|g" -e "s|@RUN@|$run|g" scripts/nginx.conf > "$run/nginx.conf"

# The pages read "<site>\AppParametros\SED Parametros.XML" and LocalPDF relative to the site root.
cd "$site"
MONO_IOMAP=all nohup fastcgi-mono-server4 /applications=/:"$site" /socket=unix:"$run/fastcgi.sock" \
  < /dev/null > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
cd - > /dev/null
for _ in $(seq 1 30); do [ -S "$run/fastcgi.sock" ] && break; sleep 1; done
chmod 666 "$run/fastcgi.sock"
nginx -c "$run/nginx.conf" -p "$run" < /dev/null > /dev/null 2>&1

for _ in $(seq 1 60); do
  curl -s -o /dev/null "http://127.0.0.1:$porta/Erro.aspx" && break
  sleep 1
done
echo "Site: http://127.0.0.1:$porta/Default.aspx"
