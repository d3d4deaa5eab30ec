#!/usr/bin/env bash
# Starts the stand-ins for the servers ZALVITIA talks to (see stubs/relay/router.php and
# stubs/mail/smtp_server.py for what each one stands in for). Idempotent; run as root:
#
#   stubs/services.sh           ensure everything is up (what is already running is left alone)
#   stubs/services.sh --reset   also drop the two databases and reload them from the schema file
#   stubs/services.sh --stop    stop the relay and mail server started by this script
#
# It does, in order:
#  - installs the Debian packages when one is missing (fresh CI machine);
#  - maps the host names the code uses to 127.0.0.1 in /etc/hosts;
#  - starts MariaDB (lower_case_table_names=1, utf8mb4, non-strict sql_mode) and creates the
#    databases zalvitia_vendor / zalvitia_regi from 002_ZALVITIA/db/schema.sql when they are missing
#    or empty;
#  - makes the certificate of the mail stand-in (CN smtp.lolipop.jp) and trusts it system-wide
#    (ca-certificates, which ca-certificates-mono syncs into Mono's store);
#  - starts the HTTP relay on port 80 (log /tmp/zalvitia-relay.log) and the mail server on
#    127.0.0.1:465 (log /tmp/zalvitia-mail.log).
set -euo pipefail

HERE="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
REPO="$(cd "$HERE/.." && pwd)"
SCHEMA="${ZALVITIA_SCHEMA:-$REPO/002_ZALVITIA/db/schema.sql}"
CERT_DIR="$HERE/mail/cert"
CERT="$CERT_DIR/smtp.lolipop.jp.crt"
KEY="$CERT_DIR/smtp.lolipop.jp.key"
RELAY_LOG="${ZALVITIA_RELAY_LOG:-/tmp/zalvitia-relay.log}"
MAIL_LOG="${ZALVITIA_MAIL_LOG:-/tmp/zalvitia-mail.log}"
RELAY_PID=/tmp/zalvitia-relay.pid
MAIL_PID=/tmp/zalvitia-mail.pid
HOSTS="www.dbrelay-host.example www.update.example www.update-vendor.example pos-docs.example smtp.lolipop.jp"
DATABASES="zalvitia_vendor zalvitia_regi"
PACKAGES="mono-complete xvfb xauth zip php-cli php-mysql mariadb-server fonts-ipafont cups printer-driver-cups-pdf ca-certificates ca-certificates-mono openssl python3 curl locales poppler-utils"

RESET=0
STOP=0
for arg in "$@"; do
  case "$arg" in
    --reset) RESET=1 ;;
    --stop) STOP=1 ;;
    -h|--help) sed -n '2,20p' "$0"; exit 0 ;;
    *) echo "unknown option: $arg" >&2; exit 2 ;;
  esac
done

say() { echo "[services] $*"; }

if [ "$(id -u)" -ne 0 ]; then
  echo "services.sh must run as root (it edits /etc/hosts, binds ports 80/465, starts MariaDB)" >&2
  exit 1
fi

# port_open PORT: true when something accepts connections on 127.0.0.1:PORT
port_open() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }

wait_port() {  # wait_port PORT LOG
  for _ in $(seq 1 50); do
    port_open "$1" && return 0
    sleep 0.2
  done
  echo "nothing listens on port $1; see $2:" >&2
  tail -20 "$2" >&2 || true
  exit 1
}

stop_pidfile() {  # stop what this script started: the recorded pid leads its own process group
  local f="$1" pid
  [ -f "$f" ] || return 0
  pid="$(cat "$f")"
  if [ -n "$pid" ] && kill -0 "$pid" 2>/dev/null; then
    # the group holds the PHP server's forked workers too
    kill -- "-$pid" 2>/dev/null || kill "$pid"
    say "stopped pid $pid and its group ($(basename "$f" .pid))"
  fi
  rm -f "$f"
}

if [ "$STOP" = 1 ]; then
  stop_pidfile "$RELAY_PID"
  stop_pidfile "$MAIL_PID"
  exit 0
fi

# ---------------------------------------------------------------- packages (fresh machine only)
missing=""
for p in $PACKAGES; do
  dpkg-query -W -f='${Status}' "$p" 2>/dev/null | grep -q "install ok installed" || missing="$missing $p"
done
if [ -n "$missing" ]; then
  say "installing:$missing"
  export DEBIAN_FRONTEND=noninteractive
  apt-get -o DPkg::Lock::Timeout=600 update
  apt-get -o DPkg::Lock::Timeout=600 install -y --no-install-recommends $missing
fi

# ---------------------------------------------------------------- the Japanese locale (start.sh runs with LANG=ja_JP.UTF-8)
if ! locale -a 2>/dev/null | grep -qi '^ja_JP.utf8$'; then
  sed -i 's/^# *ja_JP.UTF-8 UTF-8/ja_JP.UTF-8 UTF-8/' /etc/locale.gen
  grep -q '^ja_JP.UTF-8 UTF-8' /etc/locale.gen || echo 'ja_JP.UTF-8 UTF-8' >> /etc/locale.gen
  locale-gen >/dev/null
  say "generated the locale ja_JP.UTF-8"
fi

# ---------------------------------------------------------------- /etc/hosts
for h in $HOSTS; do
  if ! awk -v h="$h" '$1 == "127.0.0.1" { for (i = 2; i <= NF; i++) if ($i == h) found = 1 } END { exit !found }' /etc/hosts; then
    echo "127.0.0.1 $h" >> /etc/hosts   # append: /etc/hosts may be a bind mount, so no sed -i
    say "added $h to /etc/hosts"
  fi
done

# ---------------------------------------------------------------- MariaDB
CNF=/etc/mysql/mariadb.conf.d/90-zalvitia.cnf
CNF_TEXT="# Written by stubs/services.sh (ZALVITIA stand-ins).
# The code names tables both M_TENP and m_tenp; legacy-style leniency for its INSERTs.
[mysqld]
lower_case_table_names = 1
character-set-server   = utf8mb4
collation-server       = utf8mb4_general_ci
sql_mode               = NO_ENGINE_SUBSTITUTION
"
if [ ! -f "$CNF" ] || [ "$(cat "$CNF")" != "$(printf '%s' "$CNF_TEXT")" ]; then
  printf '%s' "$CNF_TEXT" > "$CNF"
  say "wrote $CNF"
fi

db_up() { mariadb-admin ping >/dev/null 2>&1; }
start_db() {
  service mariadb start >/dev/null 2>&1 || true
  if ! db_up; then
    mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
    (nohup mysqld_safe >/tmp/zalvitia-mariadb.log 2>&1 &)
  fi
  for _ in $(seq 1 100); do db_up && return 0; sleep 0.2; done
  echo "MariaDB did not start (see /var/log/mysql, /tmp/zalvitia-mariadb.log)" >&2
  exit 1
}
if ! db_up; then
  say "starting MariaDB"
  start_db
fi
if [ "$(mariadb -Nse 'SELECT @@lower_case_table_names')" != "1" ]; then
  say "restarting MariaDB for lower_case_table_names=1"
  service mariadb restart >/dev/null 2>&1 || true
  start_db
fi

db_exists() { [ -n "$(mariadb -Nse "SHOW DATABASES LIKE '$1'")" ]; }
db_tables() { mariadb -Nse "SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = '$1'"; }

if [ "$RESET" = 1 ]; then
  for d in $DATABASES; do mariadb -e "DROP DATABASE IF EXISTS \`$d\`"; done
  say "dropped $DATABASES"
fi
need_load=0
for d in $DATABASES; do
  if ! db_exists "$d" || [ "$(db_tables "$d")" = "0" ]; then need_load=1; fi
done
if [ "$need_load" = 1 ]; then
  if [ -f "$SCHEMA" ]; then
    # Empty leftovers (made before the schema existed) go, so the schema's CREATE DATABASE runs.
    for d in $DATABASES; do
      if db_exists "$d" && [ "$(db_tables "$d")" = "0" ]; then mariadb -e "DROP DATABASE \`$d\`"; fi
    done
    mariadb < "$SCHEMA"
    say "loaded $SCHEMA"
  else
    say "no $SCHEMA yet: creating empty databases"
  fi
fi
for d in $DATABASES; do
  mariadb -e "CREATE DATABASE IF NOT EXISTS \`$d\` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci"
done

# ---------------------------------------------------------------- mail certificate
mkdir -p "$CERT_DIR"
if [ ! -s "$CERT" ] || [ ! -s "$KEY" ]; then
  openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -sha256 \
    -keyout "$KEY" -out "$CERT" -subj "/CN=smtp.lolipop.jp/OU=stand-in $(date +%s%N)" \
    -addext "subjectAltName=DNS:smtp.lolipop.jp" \
    -addext "basicConstraints=critical,CA:TRUE" \
    -addext "keyUsage=critical,digitalSignature,keyEncipherment,keyCertSign" \
    -addext "extendedKeyUsage=serverAuth" 2>/dev/null
  chmod 600 "$KEY"
  say "made $CERT"
fi
# One trusted file per certificate, each with a subject of its own (Mono's TLS takes only the first
# trusted certificate of a subject): several checkouts on one machine each make their own, and the
# mail server already listening on 465 (started from any of them) must stay trusted.
TRUSTED="/usr/local/share/ca-certificates/zalvitia-smtp-stand-in-$(openssl x509 -in "$CERT" -noout -fingerprint -sha1 | sed 's/.*=//; s/://g').crt"
if ! cmp -s "$CERT" "$TRUSTED"; then
  mkdir -p "$(dirname "$TRUSTED")"
  cp "$CERT" "$TRUSTED"
  # Its hook (ca-certificates-mono: /etc/ca-certificates/update.d/mono-keystore) runs cert-sync
  # so Mono's store (and so MailKit) trusts the certificate too.
  update-ca-certificates >/dev/null 2>&1 || update-ca-certificates
  say "trusted $TRUSTED"
fi

# ---------------------------------------------------------------- HTTP relay (port 80)
mkdir -p "$HERE/www"
if port_open 80; then
  say "port 80 already serves (relay left as it is)"
else
  PHP_CLI_SERVER_WORKERS="${PHP_CLI_SERVER_WORKERS:-4}" \
    setsid nohup php -S 0.0.0.0:80 -t "$HERE/www" "$HERE/relay/router.php" >>"$RELAY_LOG" 2>&1 </dev/null &
  echo $! > "$RELAY_PID"
  wait_port 80 "$RELAY_LOG"
  say "relay listening on :80 (pid $(cat "$RELAY_PID"), log $RELAY_LOG)"
fi

# ---------------------------------------------------------------- mail (127.0.0.1:465)
if port_open 465; then
  say "port 465 already serves (mail server left as it is)"
else
  PY="$(command -v /usr/bin/python3 || command -v python3)"
  setsid nohup "$PY" -u "$HERE/mail/smtp_server.py" --cert "$CERT" --key "$KEY" >>"$MAIL_LOG" 2>&1 </dev/null &
  echo $! > "$MAIL_PID"
  wait_port 465 "$MAIL_LOG"
  say "mail server listening on 127.0.0.1:465 (pid $(cat "$MAIL_PID"), log $MAIL_LOG, inbox ${ZALVITIA_MAIL_INBOX:-$HERE/mail/inbox})"
fi

# ---------------------------------------------------------------- printing (CUPS with its PDF printer)
if ! lpstat -r 2>/dev/null | grep -q "is running"; then
  (service cups start >/dev/null 2>&1 || (setsid nohup cupsd >/dev/null 2>&1 &)) || true
  for _ in $(seq 1 50); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.2; done
fi
if ! lpstat -p PDF >/dev/null 2>&1; then
  lpadmin -p PDF -E -v cups-pdf:/ -m "$(lpinfo -m 2>/dev/null | awk '/CUPS-PDF/ {print $1; exit}')" 2>/dev/null || lpadmin -p PDF -E -v cups-pdf:/
  lpadmin -d PDF
  say "added the CUPS printer PDF (files land in /var/spool/cups-pdf/ANONYMOUS or ~/PDF)"
fi
# Mono's PrinterSettings takes a paper for A4 only at 827x1169 hundredths of an inch; the PPD's 595 pt
# width truncates to 826 (PaperKind.Custom), so the reports that ask for A4 could not print.
sed -i 's|^\*PaperDimension A4/A4: "595 842"|*PaperDimension A4/A4: "595.5 842"|' /etc/cups/ppd/PDF.ppd 2>/dev/null || true
