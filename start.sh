#!/usr/bin/env bash
# Builds HH_GPS and starts it under Mono, with MariaDB and the FTP server started first.
set -e
cd "$(dirname "$0")"
. ./services.sh
dotnet build src -c Release
mono src/bin/Release/net48/HHGPS.exe
