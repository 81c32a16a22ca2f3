#!/usr/bin/env bash
# run.sh start: installs what is missing, builds, (re)loads the database with the demo data and serves
#               the page on http://127.0.0.1:8080 (nginx in front of fastcgi-mono-server4).
# run.sh test:  the same, then runs the tests; its last line reads "N passed, N failed".
set -euo pipefail
cd "$(dirname "$0")"
top=$PWD
state=$top/.run
port=8080 fcgi=9090

install() {
  local pkgs="mono-runtime libmono-system-web4.0-cil libmono-system-web-extensions4.0-cil mono-fastcgi-server4 nginx-light postgresql"
  dpkg -s $pkgs >/dev/null 2>&1 || {
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends $pkgs >/dev/null
  }
}

database() {
  local ver; ver=$(ls /usr/lib/postgresql | sort -n | tail -1)
  pg_ctlcluster "$ver" main status >/dev/null 2>&1 || pg_ctlcluster "$ver" main start
  su postgres -c "psql -q -v ON_ERROR_STOP=1" <<'SQL'
DROP DATABASE IF EXISTS emr WITH (FORCE);
DROP ROLE IF EXISTS emr;
CREATE ROLE emr LOGIN PASSWORD 'emr';
CREATE DATABASE emr OWNER emr;
SQL
  PGPASSWORD=emr psql -q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U emr emr -f src/App_Data/schema.sql -f stubs/demo-data.sql
}

serve() {
  mkdir -p "$state"
  [ -f "$state/nginx.pid" ] && kill "$(cat "$state/nginx.pid")" 2>/dev/null || true
  [ -f "$state/fcgi.pid" ] && kill "$(cat "$state/fcgi.pid")" 2>/dev/null || true
  sleep 1
  nohup fastcgi-mono-server4 /applications=/:"$top/src/" /socket=tcp:127.0.0.1:$fcgi >"$state/fcgi.log" 2>&1 &
  echo $! >"$state/fcgi.pid"
  cat >"$state/nginx.conf" <<CONF
pid $state/nginx.pid;
error_log $state/nginx-error.log;
events {}
http {
  access_log $state/nginx-access.log;
  client_body_temp_path $state/tmp; fastcgi_temp_path $state/tmp; proxy_temp_path $state/tmp;
  uwsgi_temp_path $state/tmp; scgi_temp_path $state/tmp;
  server {
    listen 127.0.0.1:$port;
    root $top/src;
    location / {
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
      fastcgi_pass 127.0.0.1:$fcgi;
    }
  }
}
CONF
  mkdir -p "$state/tmp"
  nginx -c "$state/nginx.conf"
  for _ in $(seq 60); do
    case $(curl -s -o /dev/null -w '%{http_code}' "http://127.0.0.1:$port/Login.aspx") in 000|502) sleep 1 ;; *) break ;; esac
  done
}

start() {
  install
  (cd src && npm ci --no-audit --no-fund --silent)
  dotnet build src/App.vbproj -nologo -v q
  dotnet build stubs/Login/Login.vbproj -nologo -v q
  database
  serve
  echo "Pharmacist (verification): http://127.0.0.1:$port/EMR/DrugScheduleApproval.aspx?Module=PB&DoCode=D001&UserCode=PH01&HoCode=H01"
  echo "Doctor (approval):          http://127.0.0.1:$port/EMR/DrugScheduleApproval.aspx?Module=WE"
}

case "${1:-}" in
  start) start ;;
  test)
    start
    set +e
    dotnet test tests/AppTests/AppTests.vbproj -nologo 2>&1 | tee "$state/test.log"
    rc=${PIPESTATUS[0]}
    passed=$(grep -oE 'Passed: +[0-9]+' "$state/test.log" | grep -oE '[0-9]+' | tail -1)
    failed=$(grep -oE 'Failed: +[0-9]+' "$state/test.log" | grep -oE '[0-9]+' | tail -1)
    echo "${passed:-0} passed, ${failed:-0} failed"
    [ "$rc" = 0 ] && [ "${passed:-0}" -gt 0 ] ;;
  *) echo "usage: bash run.sh start|test" >&2; exit 2 ;;
esac
