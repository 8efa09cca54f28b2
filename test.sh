#!/usr/bin/env bash
# Builds and starts the site (./start.sh), runs all the tests against it, then stops it (./stop.sh).
set -euo pipefail
cd "$(dirname "$0")"
./start.sh
trap ./stop.sh EXIT
dotnet test tests/Tests.vbproj -nologo
