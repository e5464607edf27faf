#!/usr/bin/env bash
# Builds the solution, starts MariaDB and the SQL Server stand-in (stubs/SqlServer/start.sh),
# and runs the xunit tests under Mono (under Xvfb where there is no display).
set -e
cd "$(dirname "$0")/.."
dotnet build AlertaTemprana.slnx -nologo -v q -clp:ErrorsOnly
RELOAD=${RELOAD:-1} bash stubs/SqlServer/start.sh
runner=$(ls -d "${NUGET_PACKAGES:-$HOME/.nuget/packages}"/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
x=""; [ -n "${DISPLAY:-}" ] || x="xvfb-run -a"
MONO_IOMAP=all timeout 2400 $x mono "$runner" tests/bin/Debug/net48/Tests.dll -noshadow -parallel none "$@"
