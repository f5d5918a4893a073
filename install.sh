#!/usr/bin/env bash
# Installs the data folder <ApplicationData>/ZennoTra with WSData.mdb made from the schema,
# and the registry key HKCU\Software\Microsoft\Windows\CurrentVersion\Run in Mono's registry.
# An existing database is left alone.
set -euo pipefail
cd "$(dirname "$0")"
data="${XDG_CONFIG_HOME:-$HOME/.config}/ZennoTra"
mkdir -p "$data"
if [ ! -f "$data/WSData.mdb" ]; then
  rm -f "$data/WSData.mdb-wal" "$data/WSData.mdb-shm"   # the journal of a database since removed
  sqlite3 "$data/WSData.mdb" < ZennoTraPremium/WSData.sql
fi
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
