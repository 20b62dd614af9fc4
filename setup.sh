#!/bin/bash
# Installs and starts what the exam client needs on a Debian machine, unattended; safe to run
# twice. With --fresh the database is dropped and loaded again from the schema and sample data.
set -e
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive
PACKAGES="mono-complete libmono-sqlite4.0-cil mariadb-server xvfb xauth python3-aiosmtpd xdg-utils openssl ca-certificates"
if ! dpkg -s $PACKAGES >/dev/null 2>&1; then
  apt-get update -qq
  apt-get install -y -qq $PACKAGES >/dev/null
fi

# The code names the server by host name; it and this machine's name resolve to this machine.
for name in mysql-host.example "$(hostname)"; do
  grep -qE "^127\.0\.0\.1\s.*\b$name\b" /etc/hosts || echo "127.0.0.1 $name" >> /etc/hosts
done

cat > /etc/mysql/mariadb.conf.d/90-exam.cnf <<'CNF'
[mysqld]
port = 5782
bind-address = 127.0.0.1
CNF
if ! mariadb-admin --protocol=tcp -h 127.0.0.1 -P 5782 ping >/dev/null 2>&1; then
  service mariadb restart >/dev/null || (mysqld_safe >/dev/null 2>&1 &)
  for i in $(seq 60); do
    mariadb-admin --protocol=tcp -h 127.0.0.1 -P 5782 ping >/dev/null 2>&1 && break
    sleep 1
  done
fi

[ "$1" = "--fresh" ] && mariadb -e "drop database if exists computerks1"
if ! mariadb -e "use computerks1" 2>/dev/null; then
  mariadb -e "create database computerks1 character set utf8mb4"
  mariadb computerks1 < src/schema.sql
  mariadb computerks1 < tests/sample.sql
fi
# The password is the one M1.My_Connect sends, as it is written there.
mariadb <<'SQL'
create user if not exists 'exam_user'@'%' identified by '<DB_PASSWORD>';
create user if not exists 'exam_user'@'localhost' identified by '<DB_PASSWORD>';
grant all on computerks1.* to 'exam_user'@'%';
grant all on computerks1.* to 'exam_user'@'localhost';
SQL

# SMTP sink: takes mail for host localhost only after STARTTLS, with a certificate that the system
# and Mono's store trust, takes any login, and prints every message it gets to
# /tmp/exam-smtp.log. Mono's SmtpClient speaks TLS 1.0 only, so the sink accepts it.
if [ ! -f /etc/exam-smtp/smtp.crt ]; then
  mkdir -p /etc/exam-smtp
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=localhost" -addext "subjectAltName=DNS:localhost" \
    -keyout /etc/exam-smtp/smtp.key -out /etc/exam-smtp/smtp.crt 2>/dev/null
fi
if ! cmp -s /etc/exam-smtp/smtp.crt /usr/local/share/ca-certificates/exam-smtp.crt; then
  cp /etc/exam-smtp/smtp.crt /usr/local/share/ca-certificates/exam-smtp.crt
  update-ca-certificates >/dev/null 2>&1
  cert-sync /etc/ssl/certs/ca-certificates.crt >/dev/null
fi
if ! (exec 3<>/dev/tcp/127.0.0.1/25) 2>/dev/null; then
  nohup /usr/bin/python3 -W ignore -u - >> /tmp/exam-smtp.log 2>&1 <<'PY' &
import ssl, time
from aiosmtpd.controller import Controller
from aiosmtpd.handlers import Debugging
from aiosmtpd.smtp import AuthResult
tls = ssl.SSLContext(ssl.PROTOCOL_TLS_SERVER)
tls.minimum_version = ssl.TLSVersion.TLSv1
tls.set_ciphers("DEFAULT:@SECLEVEL=0")
tls.load_cert_chain("/etc/exam-smtp/smtp.crt", "/etc/exam-smtp/smtp.key")
Controller(Debugging(), hostname="127.0.0.1", port=25, tls_context=tls, require_starttls=True,
           authenticator=lambda *args: AuthResult(success=True)).start()
while True:
    time.sleep(3600)
PY
  for i in $(seq 20); do (exec 3<>/dev/tcp/127.0.0.1/25) 2>/dev/null && break; sleep 0.5; done
fi
