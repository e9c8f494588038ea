#!/usr/bin/env bash
# Starts the site as start.sh does, on a database made anew from the schema, runs the tests against it,
# and stops what it started.
set -euo pipefail
top=$(cd "$(dirname "$0")" && pwd)
trap 'bash "$top/start.sh" stop' EXIT
FRESH_DB=1 bash "$top/start.sh"
dotnet test "$top/tests/LocationMaster.Tests" -nologo
