#!/usr/bin/env bash
# Installs what is missing, starts the stand-ins (PostgreSQL, CUPS-PDF), builds and runs the tests.
set -e
cd "$(dirname "$0")"
bash deps.sh
bash stubs/db.sh
bash stubs/printer.sh
export MONO_IOMAP=all MONO_WINFORMS_XIM_STYLE=disabled
xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" dotnet test tests/MT2626.Tests
