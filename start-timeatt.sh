#!/usr/bin/env bash
# Starts TimeAtt under Mono with what it needs from stubs/: builds the suite, starts the SQL Server stand-in on
# 127.0.0.1:$TIMEATT_SQL_PORT (a new database gets 004_TimeAtt/src/Database/TimeAtt.sql), points TimeAtt's
# ConnectionStr.txt setting and the CPerson ODBC data source at it, then runs TimeAtt (under Xvfb when there is no
# display). Arguments go to TimeAtt, e.g. "CYDELOR 30 EXPORT" or "MIC_LEAVE".
set -euo pipefail
cd "$(dirname "$0")"
port=${TIMEATT_SQL_PORT:-14330}
data=${TIMEATT_DATA:-$HOME/.timeatt}
export MONO_IOMAP=all
dotnet build TimeAttSuite.sln -nologo -v q -clp:ErrorsOnly >/dev/null
if (echo >/dev/tcp/127.0.0.1/"$port") 2>/dev/null; then echo "port $port is in use: set TIMEATT_SQL_PORT" >&2; exit 1; fi
mono stubs/SqlServer/bin/Debug/SqlServer.exe --port "$port" --data "$data" --init TimeAtt=004_TimeAtt/src/Database/TimeAtt.sql \
  --init SyriLio_CT=004_TimeAtt/src/Database/SyriLio_CT.sql &
sql=$!
trap 'kill $sql 2>/dev/null' EXIT
for _ in $(seq 50); do (echo >/dev/tcp/127.0.0.1/"$port") 2>/dev/null && break; sleep 0.2; done
# The CPerson ODBC data source, which the Word mail merges and the report control read: FreeTDS (Debian's tdsodbc)
# pointed at the stand-in, in an odbc.ini of this run's own.
odbc="$data/odbc"
mkdir -p "$odbc"
driver=$(ls /usr/lib/*/odbc/libtdsodbc.so 2>/dev/null | head -n1 || true)
printf '[CPerson]\nDriver=%s\nServer=127.0.0.1\nPort=%s\nDatabase=TimeAtt\nTDS_Version=7.4\n' "$driver" "$port" > "$odbc/odbc.ini"
: > "$odbc/odbcinst.ini"
export ODBCINI="$odbc/odbc.ini" ODBCSYSINI="$odbc"
bin=004_TimeAtt/src/bin/Debug
printf 'Data Source=127.0.0.1,%s;Initial Catalog=TimeAtt;User ID=sa;Password=sa\n127.0.0.1\nTimeAtt\nsa\nsa\n' "$port" > "$bin/ConnectionStr.txt"
if [ -n "${DISPLAY:-}" ]; then mono "$bin/TimeAtt.exe" "$@"; else xvfb-run -a mono "$bin/TimeAtt.exe" "$@"; fi
