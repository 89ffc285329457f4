#!/usr/bin/env bash
# Starts the MariaDB that stands in for the program's SQL Server (see README, "Base de datos") and
# loads the schema of this folder. Run it again at any time: a server already answering on that
# address is kept and the tables and procedures are loaded anew (a table already there keeps its rows;
# with --nueva the store database is dropped first and made anew, empty).
#   AVI_MARIADB      host:port the server listens on and the OleDb stand-in dials (127.0.0.1:3316)
#   AVI_BASEDEDATOS  name of the store database, AVI7<perfil> (AVI7PRUEBAS); BaseDeDatos/AVI7 loads there
# The data folder is .db/ at the root of the repository (git ignores it).
set -euo pipefail

RAIZ="$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)"
DIRECCION="${AVI_MARIADB:-127.0.0.1:3316}"
HOST="${DIRECCION%:*}"
PUERTO="${DIRECCION##*:}"
TIENDA="${AVI_BASEDEDATOS:-AVI7PRUEBAS}"
DATOS="$RAIZ/.db"
SOCKET="$DATOS/mariadb.sock"

# Everything goes through the loopback as the stand-in's user "avi"; root (socket) only creates it.
# The files are UTF-8 (names such as DobleTamaño): the client says so whatever the locale.
cliente() { mariadb --protocol=tcp --host="$HOST" --port="$PUERTO" --user=avi --default-character-set=utf8mb4 "$@"; }
raiz() { mariadb --protocol=socket --socket="$SOCKET" --user=root "$@"; }

mkdir -p "$DATOS"
if ! cliente -e "SELECT 1" >/dev/null 2>&1; then
    if ! raiz -e "SELECT 1" >/dev/null 2>&1; then
        if [ ! -d "$DATOS/datos/mysql" ]; then
            mariadb-install-db --user=root --datadir="$DATOS/datos" --lower-case-table-names=1 \
                --auth-root-authentication-method=socket --skip-test-db >"$DATOS/instalacion.log" 2>&1
        fi
        setsid mariadbd --no-defaults --user=root --datadir="$DATOS/datos" --socket="$SOCKET" \
            --bind-address="$HOST" --port="$PUERTO" --pid-file="$DATOS/mariadb.pid" \
            --log-error="$DATOS/mariadb.err" --lower-case-table-names=1 \
            --character-set-server=utf8mb4 --collation-server=utf8mb4_general_ci \
            --skip-name-resolve --max-connections=2000 --tmpdir="$DATOS" </dev/null >/dev/null 2>&1 &
        for _ in $(seq 1 60); do
            raiz -e "SELECT 1" >/dev/null 2>&1 && break
            sleep 1
        done
        raiz -e "SELECT 1" >/dev/null || { cat "$DATOS/mariadb.err" >&2; exit 1; }
    fi
    # The user the stand-in connects with; it reaches the server only through the loopback.
    raiz -e "CREATE USER IF NOT EXISTS 'avi'@'127.0.0.1'; GRANT ALL ON *.* TO 'avi'@'127.0.0.1';"
fi

[ "${1:-}" = "--nueva" ] && cliente -e "DROP DATABASE IF EXISTS \`$TIENDA\`"

# The other databases the code opens by name (the licence servers' are refused by the stand-in).
for base in SAT SATCP Addendas master; do
    cliente -e "CREATE DATABASE IF NOT EXISTS \`$base\`"
done

# BaseDeDatos/<base>/tablas/*.sql, then procedimientos/*.sql; the folder AVI7 is the store database.
# master comes first: the store database is created by its sp_CreaNuevaBaseDeDatosAVI7, as 036's
# new-store set-up does, and after its schema its administrator by sp_GrabarUsuarioAdministrador
# (group 1, the profile named after the database without AVI7; frmLogin asks for its password at
# the first login).
for carpeta in "$RAIZ"/BaseDeDatos/master/ $(ls -d "$RAIZ"/BaseDeDatos/*/ | grep -v '/master/$'); do
    base="$(basename "$carpeta")"
    [ "$base" = "AVI7" ] && base="$TIENDA" &&
        cliente --database=master -e "CALL sp_CreaNuevaBaseDeDatosAVI7('$TIENDA')" >/dev/null
    cliente -e "CREATE DATABASE IF NOT EXISTS \`$base\`"
    for parte in tablas procedimientos; do
        for archivo in "$carpeta$parte"/*.sql; do
            [ -e "$archivo" ] || continue
            cliente --database="$base" <"$archivo" || { echo "iniciar.sh: falló $archivo" >&2; exit 1; }
        done
    done
done
cliente --database="$TIENDA" -e "CALL sp_GrabarUsuarioAdministrador(1, '${TIENDA#AVI7}', 'Administrador Local del Sistema AVI', 'Direccion General')" >/dev/null
echo "MariaDB en $HOST:$PUERTO, base de la tienda $TIENDA"
