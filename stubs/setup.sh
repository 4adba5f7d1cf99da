#!/usr/bin/env bash
# Stand-in setup (run as root; safe to run twice): the servers that CAT-F talks to can't be had here,
# so this starts stand-ins on this machine and points the code's host names at it in /etc/hosts:
# - MariaDB for main-server.example:3389 and test-server.example:3306 (one mariadbd serving both ports),
#   with TLS (a certificate made here) required of DB_USER,
#   database fed_rmse from src/fed_rmse.sql with the sample data in stubs/db/sample.sql;
# - the outage calendar feed: HTTPS on intranet.example:443 (openssl s_server) serving stubs/feed/outages.xml,
#   with a certificate made here and trusted by Mono.
set -e
here=$(cd "$(dirname "$0")" && pwd)
need=""
for p in mono-complete ca-certificates-mono xvfb xauth mariadb-server xdg-utils openssl; do
  dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
  apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y --no-install-recommends $need
fi

grep -q 'main-server.example' /etc/hosts || echo '127.0.0.1 main-server.example test-server.example intranet.example' >> /etc/hosts

db=/var/lib/catf-db
if [ ! -f $db/cert.pem ]; then
  mkdir -p $db
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=main-server.example -keyout $db/key.pem -out $db/cert.pem 2>/dev/null
  chown -R mysql:mysql $db
fi
if ! mariadb-admin ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  [ -d /var/lib/mysql/mysql ] || mariadb-install-db --user=mysql >/dev/null
  setsid mariadbd --user=mysql --bind-address=127.0.0.1 --port=3389 --extra-port=3306 --extra-max-connections=151 \
    --ssl-cert=$db/cert.pem --ssl-key=$db/key.pem >/var/log/catf-mariadb.log 2>&1 < /dev/null &
  for i in $(seq 30); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
fi
mariadb <<SQL
DROP USER IF EXISTS ''@'localhost', ''@'$(hostname)';
CREATE USER IF NOT EXISTS 'DB_USER'@'%' IDENTIFIED BY 'DB_PASSWORD';
ALTER USER 'DB_USER'@'%' REQUIRE SSL;
GRANT ALL ON fed_rmse.* TO 'DB_USER'@'%';
SQL
mariadb < "$here/../src/fed_rmse.sql"
mariadb fed_rmse < "$here/db/sample.sql"

feed=/var/lib/catf-feed
if [ ! -f /usr/local/share/ca-certificates/intranet.example.crt ]; then
  mkdir -p $feed
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=intranet.example \
    -addext subjectAltName=DNS:intranet.example -keyout $feed/key.pem -out $feed/cert.pem 2>/dev/null
  cp $feed/cert.pem /usr/local/share/ca-certificates/intranet.example.crt
  update-ca-certificates >/dev/null
fi
mkdir -p $feed/sites/outages/_layouts/15
cp "$here/feed/outages.xml" "$feed/sites/outages/_layouts/15/listfeed.aspx?List=LIST_ID_PLACEHOLDER"
if ! pgrep -f 's_server -accept 443' >/dev/null; then
  (cd $feed && setsid openssl s_server -accept 443 -WWW -cert cert.pem -key key.pem -quiet >/dev/null 2>&1 < /dev/null &)
fi
