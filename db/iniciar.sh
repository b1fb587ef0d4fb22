#!/usr/bin/env bash
# Starts the program's MariaDB on 127.0.0.1:3306 when none answers there, and creates the
# database `facturacion` from db/schema.sql when it does not exist yet. Prints one line saying
# what it did. Works as root and as a normal user: the server's files live under
# ${FACTURACION_DATOS:-$HOME/.facturacion}/mysql (data/, mysqld.sock, mysqld.pid, mysqld.err).
# Needs Debian's mariadb-server (mariadb-install-db, mariadbd, mariadb, mariadb-admin).
set -euo pipefail

esquema="$(cd "$(dirname "$0")" && pwd)/schema.sql"
base="${FACTURACION_DATOS:-$HOME/.facturacion}/mysql"
datos="$base/data"
sock="$base/mysqld.sock"
puerto=3306
yo="$(id -un)"
PATH="$PATH:/usr/sbin:/sbin"

# 0 when any server answers on 127.0.0.1:3306 (an "access denied" answer counts too).
responde_tcp() {
  mariadb-admin --no-defaults --protocol=TCP -h127.0.0.1 -P"$puerto" --connect-timeout=2 ping >/dev/null 2>&1
}

iniciado=""
if ! responde_tcp; then
  mkdir -p "$base"
  if [ ! -d "$datos/mysql" ]; then
    # root@localhost and <this OS user>@localhost log in through the socket (unix_socket).
    if ! mariadb-install-db --no-defaults --datadir="$datos" --user="$yo" \
         --auth-root-authentication-method=socket --skip-test-db >"$base/install.log" 2>&1; then
      echo "db/iniciar.sh: mariadb-install-db failed, see $base/install.log" >&2
      exit 1
    fi
  fi
  setsid -f mariadbd --no-defaults --datadir="$datos" --socket="$sock" --port="$puerto" \
    --bind-address=127.0.0.1 --user="$yo" --pid-file="$base/mysqld.pid" \
    --log-error="$base/mysqld.err" </dev/null >/dev/null 2>&1
  for _ in $(seq 60); do
    if mariadb-admin --no-defaults --socket="$sock" --connect-timeout=2 ping >/dev/null 2>&1 \
       && responde_tcp; then
      iniciado=1
      break
    fi
    sleep 0.5
  done
  if [ -z "$iniciado" ]; then
    echo "db/iniciar.sh: MariaDB did not answer on 127.0.0.1:$puerto within 30 s, see $base/mysqld.err" >&2
    exit 1
  fi
fi

# An administrator's client for the server on port 3306: this script's own server through its
# socket, else (as root) the system server's socket.
sirve() { [ "$("$@" -N -e 'SELECT @@port' 2>/dev/null)" = "$puerto" ]; }
admin=()
if [ -S "$sock" ] && sirve mariadb --no-defaults --socket="$sock" -u"$yo"; then
  admin=(mariadb --no-defaults --default-character-set=utf8mb4 --socket="$sock" -u"$yo")
elif [ "$(id -u)" = 0 ] && sirve mariadb --no-defaults -uroot; then
  admin=(mariadb --no-defaults --default-character-set=utf8mb4 -uroot)
fi

if [ ${#admin[@]} -eq 0 ]; then
  # Somebody else's server: fine if the program's account already reaches its database.
  if mariadb --no-defaults --protocol=TCP -h127.0.0.1 -P"$puerto" -ufacturacion -pfacturacion \
       facturacion -e 'SELECT 1' >/dev/null 2>&1; then
    echo "MariaDB already answers on 127.0.0.1:$puerto and database facturacion exists: nothing to do"
    exit 0
  fi
  echo "db/iniciar.sh: a server answers on 127.0.0.1:$puerto but is not this script's and has no usable database facturacion; apply db/schema.sql to it as an administrator" >&2
  exit 1
fi

existe="$("${admin[@]}" -N -e "SELECT COUNT(*) FROM information_schema.SCHEMATA WHERE SCHEMA_NAME='facturacion'")"
if [ "$existe" = 0 ]; then
  if ! "${admin[@]}" <"$esquema"; then
    # The database did not exist before this run: leave no half-made one behind.
    "${admin[@]}" -e 'DROP DATABASE IF EXISTS facturacion' || true
    echo "db/iniciar.sh: applying $esquema failed" >&2
    exit 1
  fi
  creada=1
else
  creada=""
fi

if [ -n "$iniciado" ] && [ -n "$creada" ]; then
  echo "Started MariaDB on 127.0.0.1:$puerto (data in $datos) and created database facturacion from db/schema.sql"
elif [ -n "$iniciado" ]; then
  echo "Started MariaDB on 127.0.0.1:$puerto (data in $datos); database facturacion already exists"
elif [ -n "$creada" ]; then
  echo "MariaDB already answers on 127.0.0.1:$puerto; created database facturacion from db/schema.sql"
else
  echo "MariaDB already answers on 127.0.0.1:$puerto and database facturacion exists: nothing to do"
fi
