#!/bin/bash
# The back end's start: ./run.sh install | build | start | stop | test
#   install  Debian packages the build, the hosts and the tests need (as root)
#   build    builds every project of BackEnd.slnx
#   start    builds, then starts MariaDB (schema from db/), the SMTP and FTP sinks, the gateway, the web site
#            and the SOAP stand-ins behind nginx on 127.0.0.1, and prints where they listen
#   stop     stops what start started
#   test     install, start, dotnet test of BackEnd.slnx, stop
set -e
ROOT="$(cd "$(dirname "$0")" && pwd)"
RUN=/tmp/backend
export MONO_IOMAP=all
# Mono's System.Messaging (the web site's error queue) works over RabbitMQ.
export MONO_MESSAGING_PROVIDER=Mono.Messaging.RabbitMQ.RabbitMQMessagingProvider,Mono.Messaging.RabbitMQ
# Few inotify instances are allowed here: the ASP.NET applications watch their files by polling.
export MONO_MANAGED_WATCHER=disabled
DB_PORT=3307; GATEWAY_PORT=8081; WEBSITE_PORT=8082; STUBS_PORT=8083
# name:port:fastcgi port:folder
APPS="gateway:$GATEWAY_PORT:9081:$ROOT/gateway website:$WEBSITE_PORT:9082:$ROOT/website stubs:$STUBS_PORT:9083:$ROOT/stubs/Services"

install() {
  local need=""
  for p in mono-complete mono-fastcgi-server4 nginx mariadb-server python3-pyftpdlib rabbitmq-server libmono-messaging-rabbitmq4.0-cil; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
  done
  if [ -n "$need" ]; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
  fi
}

build() {
  dotnet build "$ROOT/BackEnd.slnx" -nologo -v q -clp:ErrorsOnly
}

wait_port() {
  for i in $(seq 1 120); do
    (echo > /dev/tcp/127.0.0.1/$1) 2>/dev/null && return 0
    sleep 0.5
  done
  echo "nothing listens on port $1" >&2; return 1
}

start() {
  build
  stop >/dev/null 2>&1 || true
  mkdir -p $RUN/mail $RUN/nginx
  if [ ! -d $RUN/data ]; then
    mariadb-install-db --datadir=$RUN/data --user=root --auth-root-authentication-method=normal >$RUN/mariadb-install.log 2>&1
  fi
  (mariadbd --datadir=$RUN/data --socket=$RUN/mysql.sock --port=$DB_PORT --bind-address=127.0.0.1 \
     --lower-case-table-names=1 --user=root --pid-file=$RUN/mariadb.pid >$RUN/mariadb.log 2>&1 &)
  wait_port $DB_PORT
  for i in $(seq 1 60); do [ -S $RUN/mysql.sock ] && break; sleep 0.5; done
  for f in "$ROOT"/db/*.sql; do
    mariadb --socket=$RUN/mysql.sock -u root < "$f" || { echo "db: $f failed" >&2; return 1; }
  done
  (python3 "$ROOT/stubs/smtp_sink.py" $RUN/mail 25 >$RUN/smtp.log 2>&1 & echo $! > $RUN/smtp.pid)
  # The log transfer job's FTP host, mapped to this machine.
  grep -q ' files.example$' /etc/hosts || echo '127.0.0.1 files.example' >> /etc/hosts
  mkdir -p $RUN/logs
  (/usr/bin/python3 "$ROOT/stubs/ftp_server.py" $RUN/ftp 21 >$RUN/ftp.log 2>&1 & echo $! > $RUN/ftp.pid)
  wait_port 21
  # The error queue's host is this machine's name, which need not resolve to the loopback address.
  service rabbitmq-server stop >/dev/null 2>&1 || true   # the one Debian's package may have started
  mkdir -p $RUN/rabbitmq && echo "loopback_users = none" > $RUN/rabbitmq/rabbitmq.conf
  (HOME=$RUN/rabbitmq RABBITMQ_MNESIA_BASE=$RUN/rabbitmq/mnesia RABBITMQ_LOG_BASE=$RUN/rabbitmq/log \
   RABBITMQ_NODENAME=rabbit@localhost RABBITMQ_CONFIG_FILE=$RUN/rabbitmq/rabbitmq \
   RABBITMQ_ENABLED_PLUGINS_FILE=$RUN/rabbitmq/enabled_plugins RABBITMQ_PID_FILE=$RUN/rabbitmq.pid \
   /usr/lib/rabbitmq/bin/rabbitmq-server >$RUN/rabbitmq.log 2>&1 &)
  wait_port 5672
  local servers=""
  for app in $APPS; do
    IFS=: read name port fcgi dir <<< "$app"
    (cd "$dir" && fastcgi-mono-server4 /applications=/:"$dir" /socket=tcp:127.0.0.1:$fcgi \
       /logfile=$RUN/$name.log /printlog=false >$RUN/$name.out 2>&1 & echo $! > $RUN/$name.pid)
    servers="$servers
    server { listen 127.0.0.1:$port; root $dir;
      location / { include /etc/nginx/fastcgi_params; fastcgi_pass 127.0.0.1:$fcgi;
        fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name; fastcgi_param PATH_INFO \"\"; } }"
  done
  cat > $RUN/nginx.conf <<CONF
worker_processes 1; pid $RUN/nginx.pid; error_log $RUN/nginx/error.log;
events { worker_connections 256; }
http {
  access_log $RUN/nginx/access.log; client_max_body_size 50m;
  client_body_temp_path $RUN/nginx/body; fastcgi_temp_path $RUN/nginx/fastcgi;
  proxy_temp_path $RUN/nginx/proxy; uwsgi_temp_path $RUN/nginx/uwsgi; scgi_temp_path $RUN/nginx/scgi;
  fastcgi_read_timeout 300; $servers
}
CONF
  nginx -c $RUN/nginx.conf
  for app in $APPS; do
    IFS=: read name port fcgi dir <<< "$app"
    wait_port $fcgi
    # The first request starts the application (Application_Start); wait for it.
    curl -s -o /dev/null -m 300 "http://127.0.0.1:$port/" || true
    echo "$name: http://127.0.0.1:$port/"
  done
  echo "mariadb: 127.0.0.1:$DB_PORT (root, no password); mail: $RUN/mail"
}

stop() {
  [ -f $RUN/nginx.pid ] && nginx -c $RUN/nginx.conf -s stop 2>/dev/null || true
  for p in $RUN/*.pid; do
    [ -f "$p" ] || continue
    kill $(cat "$p") 2>/dev/null || true
    rm -f "$p"
  done
  pkill -f "nginx -c $RUN/nginx.conf" 2>/dev/null || true
  pkill -f "fastcgi-mono-server4.*/logfile=$RUN" 2>/dev/null || true
  pkill -f "mariadbd --datadir=$RUN" 2>/dev/null || true
  for i in $(seq 1 60); do pgrep -f "mariadbd --datadir=$RUN" >/dev/null || break; sleep 0.5; done
  epmd -kill >/dev/null 2>&1 || true
}

case "$1" in
  install) install ;;
  build) build ;;
  start) start ;;
  stop) stop ;;
  test)
    install
    stop >/dev/null 2>&1 || true
    rm -rf $RUN
    start
    status=0
    dotnet test "$ROOT/BackEnd.slnx" --no-build -nologo -m:1 || status=$?
    stop
    exit $status ;;
  *) echo "usage: $0 install|build|start|stop|test" >&2; exit 2 ;;
esac
