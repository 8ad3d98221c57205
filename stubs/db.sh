#!/usr/bin/env bash
# Stand-in for the Oracle server: PostgreSQL on 127.0.0.1. Installs it when missing, starts it,
# creates the role and database named in src/INI/初期設定.xml and loads src/schema.sql.
set -e
cd "$(dirname "$0")/.."
command -v pg_ctlcluster >/dev/null || { apt-get update -qq; DEBIAN_FRONTEND=noninteractive apt-get install -y -qq postgresql; }
ver=$(ls /etc/postgresql | sort -n | tail -1)
pg_isready -q -h 127.0.0.1 || pg_ctlcluster "$ver" main start
for i in $(seq 30); do pg_isready -q -h 127.0.0.1 && break; sleep 1; done
cnn=$(sed -n 's:.*<Xmlオラクル>\(.*\)</Xmlオラクル>.*:\1:p' src/INI/初期設定.xml)
get() { echo "$cnn" | tr ';' '\n' | sed -n "s/^$1=//p"; }
db=$(get Database); user=$(get Username); pass=$(get Password)
su postgres -c "psql -qtc \"SELECT 1 FROM pg_roles WHERE rolname='$user'\"" | grep -q 1 ||
  su postgres -c "psql -qc \"CREATE ROLE $user LOGIN PASSWORD '$pass'\""
su postgres -c "psql -qtc \"SELECT 1 FROM pg_database WHERE datname='$db'\"" | grep -q 1 ||
  su postgres -c "createdb -O $user -E UTF8 -T template0 $db"
PGPASSWORD=$pass psql -q -h 127.0.0.1 -U "$user" -d "$db" -f src/schema.sql
