#!/usr/bin/env bash
# Writes "TaxPro EnterPrize.mdf" from "TaxPro EnterPrize.sql" through the database server (the stand-in, started by
# stubs/SqlServer/run.sh), into the installer's Data folder beside its exe, where the installer looks for it.
# With --attach it also attaches the database as the installer would (copy to ..\SQL Database, CREATE DATABASE
# ... FOR ATTACH), for the installer's client mode or the programs without the installer (see README).
# Usage: make-mdf.sh [--attach] [output folder] [server connection string]
set -euo pipefail
ATTACH=""; if [ "${1:-}" = "--attach" ]; then ATTACH=attach; shift; fi
HERE="$(cd "$(dirname "$0")" && pwd)"
OUT="${1:-$HERE/../bin/Debug/net48/Data}"
CON="${2:-Data Source=127.0.0.1,1433;User Id=sa;Password=sa}"
TMP="$(mktemp -d)"; trap 'rm -rf "$TMP"' EXIT
mcs -nologo -out:"$TMP/MakeMdf.exe" -r:System.Data.dll "$HERE/MakeMdf.cs"
mono "$TMP/MakeMdf.exe" "$CON" "$HERE/TaxPro EnterPrize.sql" "$OUT/TaxPro EnterPrize.mdf" $ATTACH
