#!/usr/bin/env bash
# Builds HH_GPS and runs its tests, with MariaDB, the FTP server and a display started first.
set -e
cd "$(dirname "$0")"
. ./services.sh
dotnet test tests/HHGPS.Tests
