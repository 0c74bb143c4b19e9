#!/bin/bash
# Brings the SpiralTest database up on this machine: installs MariaDB if missing, starts a private
# server on 127.0.0.1:3306, loads the schema, gives the current OS user a login, the SuperAdmin
# role and a first project, and points the server name the program uses at this machine.
# Running it again does no harm.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
D=${SPIRALTEST_DB_DIR:-/var/tmp/spiraltest-db}
ME=$(id -un)
if ! command -v mariadbd >/dev/null; then
  apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q mariadb-server >/dev/null
fi
if ! mariadb-admin --socket="$D.sock" -uroot ping >/dev/null 2>&1; then
  if [ ! -d "$D/mysql" ]; then
    mkdir -p "$D"
    mariadb-install-db --datadir="$D" --user=root --auth-root-authentication-method=normal --skip-test-db >/dev/null
  fi
  (mariadbd --no-defaults --datadir="$D" --socket="$D.sock" --port=3306 --bind-address=127.0.0.1 --user=root \
     --lower-case-table-names=1 --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
     --pid-file="$D.pid" --log-error="$D.err" </dev/null >/dev/null 2>&1 &)
  for i in $(seq 1 60); do
    mariadb-admin --socket="$D.sock" -uroot ping >/dev/null 2>&1 && break
    sleep 0.5
  done
fi
sql() { mariadb --socket="$D.sock" -uroot "$@"; }
sql < "$here/SpiralTest.sql"
sql <<SQL
CREATE USER IF NOT EXISTS '$ME'@'localhost';
CREATE USER IF NOT EXISTS '$ME'@'%';
GRANT ALL ON spiraltest.* TO '$ME'@'localhost', '$ME'@'%';
GRANT ALL ON utaf.* TO '$ME'@'localhost', '$ME'@'%';
USE spiraltest;
INSERT IGNORE INTO users (LanID, RoleName) VALUES ('$ME', 'SuperAdmin');
INSERT INTO projects (ProjectName, AutomationTool)
  SELECT 'FirstProject', 'Selenium' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM projects);
INSERT INTO userprojects (LanID, ProjectID)
  SELECT '$ME', ID FROM projects WHERE ProjectName='FirstProject'
  AND NOT EXISTS (SELECT 1 FROM userprojects WHERE LanID='$ME');
SQL
grep -q "dbserver.example" /etc/hosts || echo "127.0.0.1 dbserver.example" >> /etc/hosts
echo "SpiralTest database is up on 127.0.0.1:3306 (dbserver.example)"
