#!/usr/bin/env bash
# Builds everything, starts Firebird (creating the database on first use) and serves the site
# on 127.0.0.1:$SED_PORT (default 8080).
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
dotnet build SEDWeb.slnx
bash scripts/firebird.sh
bash scripts/site.sh
