#!/usr/bin/env bash
# One command for a clean checkout: installs what is missing (Mono, MariaDB), sets up and starts
# the local MariaDB that stands in for SQL Server, builds everything, then
#   bash run.sh test                   runs all the tests
#   bash run.sh example TITLE ...      runs the example program (see README.md)
set -euo pipefail
cd "$(dirname "$0")"

if ! command -v mono >/dev/null || ! command -v mariadbd >/dev/null; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-complete mariadb-server >/dev/null
fi

conf=/etc/mysql/mariadb.conf.d/90-oficinaconcursos.cnf
wanted='[mariadbd]
bind-address = 127.0.0.1
character-set-server = utf8mb4
old_mode = UTF8_IS_UTF8MB3,NO_NULL_COLLATION_IDS'
if [ "$(cat "$conf" 2>/dev/null)" != "$wanted" ]; then
    echo "$wanted" > "$conf"
    service mariadb stop >/dev/null 2>&1 || true
fi
mariadb-admin ping >/dev/null 2>&1 || service mariadb start >/dev/null
for _ in $(seq 60); do mariadb-admin ping >/dev/null 2>&1 && break; sleep 1; done
mariadb -e "CREATE DATABASE IF NOT EXISTS OFICINACONCURSOS CHARACTER SET utf8mb4;
  CREATE USER IF NOT EXISTS 'oficina'@'127.0.0.1' IDENTIFIED BY 'oficina';
  GRANT ALL ON OFICINACONCURSOS.* TO 'oficina'@'127.0.0.1';"
mariadb OFICINACONCURSOS < src/schema.sql

dotnet build bdOficinaConcursos.slnx -v q -nologo -clp:ErrorsOnly
case "${1:-test}" in
    test) dotnet test bdOficinaConcursos.slnx --no-build ;;
    example) shift; mono example/bin/Debug/net48/Ejemplo.exe "$@" ;;
esac
