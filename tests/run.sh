#!/usr/bin/env bash
# Builds the program and runs its tests against the project's own MariaDB, under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
source db/start.sh
export MONO_IOMAP=all
xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/CurricTests.vbproj
