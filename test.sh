#!/usr/bin/env bash
# Starts the site on a new database, runs the tests against it over HTTP, and stops it again.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$root/.run"
"$root/start.sh" --fresh > "$root/.run/start.log" 2>&1 &
site=$!
trap 'kill $site 2>/dev/null || true; wait $site 2>/dev/null || true' EXIT
until grep -q "^Serving:" "$root/.run/start.log"; do
  kill -0 $site 2>/dev/null || { cat "$root/.run/start.log"; exit 1; }
  sleep 2
done
dotnet test "$root/tests/LaserHairRemoval.Tests" -nologo
