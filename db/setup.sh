#!/bin/bash
# Starts the project's MariaDB (127.0.0.1:3316, socket /run/fatt-mariadb.sock), loads the schemas
# `fatt` (src/Database/prefixo.sql + seed) and `fatt_demo` (empresa.sql + seed) when missing, and
# registers in Mono's registry the ODBC driver and the connection profile the login reads.
# Idempotent, run as root. `bash db/setup.sh --reset` (or FATT_DB_RESET=1) reloads both schemas.
set -e
cd "$(dirname "$0")/.."
DATA=/var/lib/fatt-mariadb SOCK=/run/fatt-mariadb.sock
sql() { mariadb --no-defaults --default-character-set=utf8mb4 --socket=$SOCK -uroot "$@"; }
ping() { mariadb-admin --no-defaults --socket=$SOCK -uroot ping >/dev/null 2>&1; }

[ -d $DATA/mysql ] || mariadb-install-db --no-defaults --user=root --datadir=$DATA --skip-test-db >/dev/null
if ! ping; then
  # No ONLY_FULL_GROUP_BY and no strict mode: the program's SQL is written for that.
  setsid mariadbd --no-defaults --user=root --datadir=$DATA --bind-address=127.0.0.1 --port=3316 \
    --socket=$SOCK --pid-file=/run/fatt-mariadb.pid --log-error=/var/log/fatt-mariadb.log \
    --sql-mode=NO_ENGINE_SUBSTITUTION --character-set-server=utf8mb4 \
    --collation-server=utf8mb4_general_ci </dev/null >/dev/null 2>&1 &
  for _ in $(seq 60); do ping && break; sleep 1; done
  ping || { echo "MariaDB não respondeu (veja /var/log/fatt-mariadb.log)" >&2; exit 1; }
fi

for h in 127.0.0.1 localhost; do
  sql -e "CREATE USER IF NOT EXISTS 'fatt'@'$h' IDENTIFIED BY 'fatt';
          GRANT ALL PRIVILEGES ON *.* TO 'fatt'@'$h' WITH GRANT OPTION;"
done

[ "$1" = --reset ] && FATT_DB_RESET=1
carregar() { # esquema, arquivo de tabelas, semente
  if [ "$FATT_DB_RESET" = 1 ] || [ -z "$(sql -N -e "SHOW DATABASES LIKE '$1'")" ]; then
    sql -e "DROP DATABASE IF EXISTS \`$1\`; CREATE DATABASE \`$1\` CHARACTER SET utf8mb4;"
    cat "src/Database/$2" "src/Database/$3" | sql "$1"
  fi
}
carregar fatt prefixo.sql seed_prefixo.sql
carregar fatt_demo empresa.sql seed_empresa.sql

# Mono's registry: the driver key an ODBC installer would write, and the active profile "local"
# as frmMySqlConfig writes it (passwords through the program's Crypt, with the same VB Chr/Asc).
# csharp exits 0 even on errors, so the script reads a value back and checks it.
[ "$(csharp -r:Microsoft.VisualBasic /dev/stdin <<'CS'
using Microsoft.Win32;
using Microsoft.VisualBasic;
Func<string, string> Crypt = t => { var s = ""; foreach (var c in t) { int a = Strings.Asc(c); s += Strings.Chr(a < 128 ? a + 128 : a - 128); } return s; };
Registry.SetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\ODBC\ODBCINST.INI\ODBC Drivers", "MySQL ODBC 5.3 Unicode Driver", "Installed");
var k = @"HKEY_CURRENT_USER\Software\New Service System\Fat-T v2";
Registry.SetValue(k, "MySqlPerfil", "local");
Registry.SetValue(k, "MySqlHostName", "127.0.0.1");
Registry.SetValue(k, "MySqlUserName", "fatt");
Registry.SetValue(k, "MySqlPassWord", Crypt("fatt"));
Registry.SetValue(k, "MySqlPort", "3316");
Registry.SetValue(k, "PrefixoTabelas", "fatt");
Registry.SetValue(k + @"\conexoes", "local", "");
var d = k + @"\conexoes\detalhes";
Registry.SetValue(d, "local;Host", "127.0.0.1");
Registry.SetValue(d, "local;User", "fatt");
Registry.SetValue(d, "local;Pass", Crypt("fatt"));
Registry.SetValue(d, "local;Port", "3316");
Registry.SetValue(d, "local;Pref", "fatt");
Console.WriteLine(Registry.GetValue(d, "local;Pref", "") + " " + Registry.GetValue(k, "MySqlPort", ""));
CS
)" = "fatt 3316" ] || { echo "Falha ao gravar o registro do Mono" >&2; exit 1; }
ping
