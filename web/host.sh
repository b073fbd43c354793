#!/usr/bin/env bash
# Serves the web parts at http://localhost/ (127.0.0.1, port 80): nginx hands each request to
# fastcgi-mono-server4, which runs each part as an ASP.NET application from its src folder (build
# output in src/bin), started in the run folder like the programs. "web/host.sh stop" stops both.
set -euo pipefail
root=$(cd "$(dirname "$0")/.." && pwd)
state="$root/run/web"
if [ "${1:-start}" = stop ]; then
  [ -f "$state/nginx.pid" ] && nginx -c "$state/nginx.conf" -s stop 2>/dev/null || true
  [ -f "$state/fastcgi.pid" ] && kill "$(cat "$state/fastcgi.pid")" 2>/dev/null || true
  exit 0
fi
apps="/DaysTilEOM:$root/002_DaysTilEOM/src,/OrderIDService:$root/017_OrderIDService/src"
apps="$apps,/SecurePhoneList:$root/009_SecurePhoneList/src,/WebPageSamples:$root/032_WebPageSamples/src"
apps="$apps,/WebDataSamples:$root/034_WebDataSamples/src"
mkdir -p "$state"
# Mono's settings, with bin assemblies loaded in place rather than shadow-copied, so that 009's
# OleDb module is found beside its assembly. Mono reads this only from the root web.config.
rm -rf "$state/mono" && cp -r /etc/mono "$state/mono"
sed -i 's#<system.web>#<system.web><hostingEnvironment shadowCopyBinAssemblies="false" />#' "$state/mono/4.5/web.config"
cat > "$state/nginx.conf" <<CONF
pid $state/nginx.pid;
error_log $state/nginx.log;
events {}
http {
  access_log off;
  client_body_temp_path $state;
  server {
    listen 127.0.0.1:80 default_server;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:9000;
    }
  }
}
CONF
cd "$root/run"
MONO_CFG_DIR="$state" MONO_IOMAP=all fastcgi-mono-server4 --applications="$apps" --socket=tcp:127.0.0.1:9000 > "$state/fastcgi.log" 2>&1 &
echo $! > "$state/fastcgi.pid"
nginx -c "$state/nginx.conf"
# Ready once a page answers.
for _ in $(seq 60); do
  curl -sf -o /dev/null -m 60 http://localhost/DaysTilEOM/DaysTilEOM.asmx && exit 0
  sleep 1
done
echo "web host did not answer" >&2
exit 1
