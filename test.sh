#!/bin/bash
# Installs what is missing, builds, starts PostgreSQL and the site (start.sh), then runs the tests
# against it.
set -euo pipefail
root=$(cd "$(dirname "$0")" && pwd)
"$root/start.sh"
dotnet test "$root/tests/LabResult.Tests/LabResult.Tests.vbproj" -nologo
