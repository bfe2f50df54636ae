#!/usr/bin/env bash
# Builds and starts the site (start.sh), runs the page tests against it over HTTP, then stops it.
set -euo pipefail
ROOT=$(cd "$(dirname "$0")" && pwd)
. "$ROOT/config.sh"
"$ROOT/start.sh"
trap '"$ROOT/stop.sh"' EXIT
export SITE_URL="http://127.0.0.1:$HTTP_PORT"
dotnet test "$ROOT/tests/PageTests.vbproj" -nologo
