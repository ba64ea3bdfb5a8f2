#!/usr/bin/env bash
# Builds and starts the site, runs the tests against it, then stops what it started.
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
trap 'bash "$top/scripts/stop.sh"' EXIT
bash "$top/scripts/start.sh"
dotnet test "$top/tests/PatientLinking.Tests.vbproj" -nologo
