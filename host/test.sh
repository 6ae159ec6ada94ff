#!/bin/bash
# Builds the site, starts it on a freshly loaded database and runs the tests against it.
set -e
cd "$(dirname "$0")/.."
(cd src && npm ci --no-audit --no-fund)
dotnet build src/App.vbproj
RESET_DB=1 bash host/start.sh
dotnet test tests/Tests.vbproj
