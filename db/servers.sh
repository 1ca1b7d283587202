#!/usr/bin/env bash
# Starts on loopback the servers that ReplaceDB's jobs need and loads schema.sql, empty, into a
# central and a till database in each: a PostgreSQL cluster of the project's own, Debian's Firebird 3
# server, and the MS SQL Server stand-in of stubs/SqlServer, which hands its work on to that
# PostgreSQL. Run it as root; each run starts from new databases.
set -eu
here=$(cd "$(dirname "$0")" && pwd)
run=${REPLACEDB_RUN:-/tmp/replacedb}
pgport=${REPLACEDB_PGPORT:-5433}
sqlport=${REPLACEDB_SQLPORT:-14330}
pgbin=/usr/lib/postgresql/15/bin
user=replacedb
password=replacedb

# PostgreSQL: a cluster in $run/pg, password logins over TCP.
if [ -d "$run/pg" ] && runuser -u postgres -- $pgbin/pg_ctl -D "$run/pg" status >/dev/null; then
  runuser -u postgres -- $pgbin/pg_ctl -D "$run/pg" -m fast stop
fi
# The MS SQL Server stand-in of the last run, by the id it left in $run/sqlserver.pid.
if [ -f "$run/sqlserver.pid" ]; then
  pid=$(cat "$run/sqlserver.pid")
  kill "$pid" 2>/dev/null || true
  while kill -0 "$pid" 2>/dev/null; do sleep 0.2; done
fi
rm -rf "$run"
install -d -m 755 "$run"
install -d -o postgres -g postgres "$run/pg"
runuser -u postgres -- $pgbin/initdb -D "$run/pg" -U postgres --auth-local=trust --auth-host=scram-sha-256 >/dev/null
runuser -u postgres -- $pgbin/pg_ctl -D "$run/pg" -l "$run/pg/server.log" -w \
  -o "-p $pgport -k $run/pg -c listen_addresses=127.0.0.1" start >/dev/null
psql="psql -q -v ON_ERROR_STOP=1 -h $run/pg -p $pgport"
$psql -U postgres -d postgres -c "CREATE ROLE $user LOGIN PASSWORD '$password'"
for db in central till; do
  $psql -U postgres -d postgres -c "CREATE DATABASE $db OWNER $user"
  $psql -U $user -d $db -f "$here/schema.sql"
done

# Firebird 3: Debian's server as the firebird user; the databases in $run/fb.
pidof fbguard >/dev/null || /etc/init.d/firebird3.0 start
for i in $(seq 30); do (exec 3<>/dev/tcp/127.0.0.1/3050) 2>/dev/null && break; sleep 1; done
. /etc/firebird/3.0/SYSDBA.password
install -d -o firebird -g firebird "$run/fb"
printf "CREATE DATABASE 'localhost:%s' USER 'SYSDBA' PASSWORD '%s';\nCREATE OR ALTER USER %s PASSWORD '%s';\nGRANT CREATE DATABASE TO USER %s;\nCOMMIT;\n" \
  "$run/fb/setup.fdb" "$ISC_PASSWORD" "$user" "$password" "$user" > "$run/fb-setup.sql"
isql-fb -q -i "$run/fb-setup.sql"
for db in central till; do
  printf "CREATE DATABASE 'localhost:%s' USER '%s' PASSWORD '%s' DEFAULT CHARACTER SET UTF8;\nINPUT '%s';\nCOMMIT;\n" \
    "$run/fb/$db.fdb" "$user" "$password" "$here/schema.sql" > "$run/fb-$db.sql"
  isql-fb -q -i "$run/fb-$db.sql"
done

# The MS SQL Server stand-in, handing its work on to the PostgreSQL databases above.
dotnet build -v q -nologo "$here/../stubs/SqlServer" >/dev/null
nohup dotnet "$here/../stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll" "$sqlport" "Host=127.0.0.1;Port=$pgport" \
  >"$run/sqlserver.log" 2>&1 &
echo $! > "$run/sqlserver.pid"
for i in $(seq 30); do (exec 3<>/dev/tcp/127.0.0.1/$sqlport) 2>/dev/null && break; sleep 1; done

cat <<EOT
Servers are up. What to type into the form (user $user, password $password):
  PostgreSQL Server: server 127.0.0.1, port $pgport, database central
  Firebird:          server 127.0.0.1, database $run/fb/central.fdb (till: $run/fb/till.fdb)
  MS SQL Server:     server 127.0.0.1,$sqlport, database central (till: till)
EOT
