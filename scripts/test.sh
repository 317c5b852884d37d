#!/usr/bin/env bash
# Builds everything, recreates the database from its scripts, serves the site and runs all tests
# under Mono; exits non-zero when a build step or a test fails.
set -euo pipefail
cd "$(dirname "$0")/.."
bash scripts/setup.sh
dotnet build SEDWeb.slnx
bash scripts/firebird.sh --recreate
bash scripts/site.sh
export MONO_IOMAP=all SED_URL="http://127.0.0.1:${SED_PORT:-8080}/"
runner="$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')xunit.runner.console/2.9.3/tools/net452/xunit.console.exe"
mono "$runner" tests/bin/Tests.dll | tee .run/tests.log
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\).*/\1 \2 \3/p' .run/tests.log |
  awk '{ print $1 - $2 - $3 " passed, " $2 + $3 " failed" }'
