#!/usr/bin/env bash
# Starts the SQL Server stand-in (see Program.cs) on 127.0.0.1.
# Usage: stubs/SqlServer/run.sh [--background] [port] [datafolder]
#   default port 1433 (or $SQLSTANDIN_PORT), data folder <repo>/.run/sqldata (or $SQLSTANDIN_DATA).
#   --background: start it, write <repo>/.run/sqlserver.pid and wait until the port answers.
# Does nothing if something already listens on the port.
set -e
here="$(cd "$(dirname "$0")" && pwd)"; repo="$(cd "$here/../.." && pwd)"
bg=0; if [ "$1" = "--background" ]; then bg=1; shift; fi
port="${1:-${SQLSTANDIN_PORT:-1433}}"; data="${2:-${SQLSTANDIN_DATA:-$repo/.run/sqldata}}"
listening() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
if listening; then echo "something already listens on 127.0.0.1:$port; not starting the stand-in"; exit 0; fi
dll="$here/bin/Debug/net10.0/SqlServerStandIn.dll"
if [ ! -f "$dll" ] || [ -n "$(find "$here" -name '*.cs' -newer "$dll" -o -name '*.csproj' -newer "$dll" | head -1)" ]; then
  dotnet build "$here/SqlServer.csproj" -nologo -v q >&2
fi
mkdir -p "$repo/.run" "$data"
if [ $bg = 0 ]; then exec dotnet "$dll" "$port" "$data"; fi
nohup dotnet "$dll" "$port" "$data" >"$repo/.run/sqlserver.log" 2>&1 &
echo $! >"$repo/.run/sqlserver.pid"
for _ in $(seq 1 100); do listening && { echo "SQL Server stand-in on 127.0.0.1:$port (pid $(cat "$repo/.run/sqlserver.pid"))"; exit 0; }; sleep 0.2; done
echo "SQL Server stand-in did not start; see $repo/.run/sqlserver.log" >&2; exit 1
