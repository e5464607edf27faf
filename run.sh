#!/usr/bin/env bash
# Starts MariaDB and the SQL Server stand-in, then the program under Mono: on the screen when
# there is one ($DISPLAY), else under Xvfb. Builds the solution first when the program or the stand-in is not built.
set -e
cd "$(dirname "$0")"
exe=001_AlertaTemprana/src/bin/Debug/net48/AlertaTemprana.exe
[ -f "$exe" ] && [ -f stubs/SqlServer/bin/Debug/net48/SqlServer.exe ] || dotnet build AlertaTemprana.slnx
bash stubs/SqlServer/start.sh
# The program builds its file paths with "\"; MONO_IOMAP lets Mono find them.
export MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono "$exe"; else exec xvfb-run -a mono "$exe"; fi
