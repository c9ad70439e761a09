#!/bin/bash
# Starts MariaDB on 127.0.0.1:3306 (lower_case_table_names=1, sql_mode='')
# and creates the accounts that the code names (modMaster.vb): User_root/Password_root for the
# company database, and root with Password_Global over TCP for Module1.ConectaLe's error-0 branch.
# The databases themselves are created by the program (CrearDBase).
set -e
cat > /etc/mysql/mariadb.conf.d/90-jalvafen.cnf <<'CNF'
[mysqld]
bind-address = 127.0.0.1
port = 3306
lower_case_table_names = 1
sql_mode = ''
max_connections = 2000
character-set-server = utf8mb4
collation-server = utf8mb4_general_ci
CNF
if ! mysqladmin --protocol=socket -uroot ping >/dev/null 2>&1; then
  mkdir -p /run/mysqld && chown mysql:mysql /run/mysqld
  (mysqld_safe >/tmp/mysqld_safe.log 2>&1 &)
  for i in $(seq 1 60); do mysqladmin --protocol=socket -uroot ping >/dev/null 2>&1 && break; sleep 1; done
fi
mysql --protocol=socket -uroot <<'SQL'
CREATE USER IF NOT EXISTS '<DB_USER>'@'localhost' IDENTIFIED BY '<DB_ROOT_PASSWORD>';
CREATE USER IF NOT EXISTS '<DB_USER>'@'127.0.0.1' IDENTIFIED BY '<DB_ROOT_PASSWORD>';
GRANT ALL PRIVILEGES ON *.* TO '<DB_USER>'@'localhost' WITH GRANT OPTION;
GRANT ALL PRIVILEGES ON *.* TO '<DB_USER>'@'127.0.0.1' WITH GRANT OPTION;
CREATE USER IF NOT EXISTS 'root'@'127.0.0.1' IDENTIFIED BY '<GLOBAL_PASSWORD>';
GRANT ALL PRIVILEGES ON *.* TO 'root'@'127.0.0.1' WITH GRANT OPTION;
ALTER USER 'root'@'localhost' IDENTIFIED VIA unix_socket OR mysql_native_password USING PASSWORD('<GLOBAL_PASSWORD>');
FLUSH PRIVILEGES;
SET GLOBAL max_connections = 2000, sql_mode = '';
SQL
