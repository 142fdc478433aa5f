#!/usr/bin/env bash
# Shared by start.sh and test.sh: installs what is missing, builds, starts the database and serves the sites.
ROOT=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
RUN=$ROOT/.run
export MONO_IOMAP=all

install_packages() {
  local need=()
  command -v mono >/dev/null || need+=(mono-complete)
  command -v fastcgi-mono-server4 >/dev/null || need+=(mono-fastcgi-server4)
  command -v nginx >/dev/null || need+=(nginx-light)
  [ -x /usr/lib/postgresql/15/bin/initdb ] || need+=(postgresql-15)
  if [ ${#need[@]} -gt 0 ]; then
    apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y "${need[@]}"
  fi
}

build() {
  for p in 001_WebFormASP4/src/WebFormASP4.vbproj 002_WebFormManagerASP4/src/WebFormManagerASP4.vbproj 003_WebFormManagerASP4/src/WebFormManagerASP4.vbproj; do
    dotnet build "$ROOT/$p" -nologo -v q || return 1
  done
}

write_registry() { # key path below HKLM (lower case), then name=value pairs
  local dir=/etc/mono/registry/LocalMachine/$1; shift
  mkdir -p "$dir"
  { echo "<values>"; for kv in "$@"; do echo "<value name=\"${kv%%=*}\" type=\"string\">${kv#*=}</value>"; done; echo "</values>"; } > "$dir/values.xml"
}

start_database() { # reuse: keep a database that another start.sh already serves
  [ "$1" = reuse ] && (echo > /dev/tcp/127.0.0.1/14330) 2>/dev/null && return 0
  local seed=WebFormASP4SeedKey
  write_registry software/priralin.jp/env Label=DEV
  write_registry software/priralin.jp/webformasp4/db DBServer=127.0.0.1 DBPort=14330 DBName=WebFormASP4 DBUser=webform \
    DBEncryptedSeedKey=$seed DBEncryptedPassword="$(printf %s WebForm_dev1 | openssl enc -des-ede-ecb -K "$(printf %s $seed | md5sum | cut -c1-32)" -a)"
  bash "$ROOT/db/start.sh"
}

start_site() { # entry|manager
  local name=$1 dir port fcgi
  case $name in
    entry) dir=$ROOT/001_WebFormASP4/src; port=8081; fcgi=9081 ;;
    manager) dir=$ROOT/002_WebFormManagerASP4/src; port=8082; fcgi=9082 ;;
  esac
  mkdir -p "$RUN/nginx-$name"
  fastcgi-mono-server4 /applications=/:"$dir" /socket=tcp:127.0.0.1:$fcgi /printlog=false > "$RUN/fastcgi-$name.log" 2>&1 &
  echo $! > "$RUN/fastcgi-$name.pid"
  cat > "$RUN/nginx-$name.conf" <<CONF
user root;
worker_processes 1;
pid $RUN/nginx-$name.pid;
error_log $RUN/nginx-$name/error.log;
events { worker_connections 64; }
http {
  access_log off;
  client_body_temp_path $RUN/nginx-$name;
  fastcgi_temp_path $RUN/nginx-$name;
  server {
    listen 127.0.0.1:$port;
    root $dir;
    location / {
      fastcgi_pass 127.0.0.1:$fcgi;
      include /etc/nginx/fastcgi_params;
      fastcgi_param PATH_INFO "";
      fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    }
  }
}
CONF
  nginx -c "$RUN/nginx-$name.conf" -p "$RUN/nginx-$name"
  for i in $(seq 1 120); do
    curl -sf -o /dev/null "http://127.0.0.1:$port/Maintenance.aspx" && return 0
    sleep 1
  done
  echo "$name site did not start (see $RUN/fastcgi-$name.log)" >&2; return 1
}

stop_site() { # entry|manager; the database too once no site is left
  for f in "$RUN/nginx-$1.pid" "$RUN/fastcgi-$1.pid"; do [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null; rm -f "$f"; done
  ls "$RUN"/fastcgi-*.pid >/dev/null 2>&1 || stop_all
}

stop_all() {
  for f in "$RUN"/nginx-*.pid; do [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null; done
  for f in "$RUN"/fastcgi-*.pid; do [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null; done
  [ -f "$ROOT/db/stop.sh" ] && bash "$ROOT/db/stop.sh"
  rm -f "$RUN"/*.pid
}

setup() { # [reuse]
  mkdir -p "$RUN"
  install_packages && build && start_database "$1"
}
