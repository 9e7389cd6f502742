#!/usr/bin/env bash
# Build and test PMplus: installs what is missing (Debian), builds PMplus.sln into out/, runs all tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v xvfb-run >/dev/null || need+=(xvfb xauth)
command -v gcc >/dev/null || need+=(gcc)
# SQLite behind the SQL Server/Access stand-ins (stubs/AdoNet): Mono.Data.Sqlite and libsqlite3.
[ -e /usr/lib/mono/4.5/Mono.Data.Sqlite.dll ] || need+=(libmono-sqlite4.0-cil libsqlite3-0)
if [ ${#need[@]} -gt 0 ]; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -qq
  apt-get install -y -qq "${need[@]}" >/dev/null
fi
export MONO_IOMAP=all
# Native licence stand-ins (stubs/ESGO, stubs/HLVDD): Mono finds DllImport("X") as libX.so beside the assembly.
mkdir -p out
gcc -shared -fPIC -o out/libESGO.dll.so stubs/ESGO/esgo.c
gcc -shared -fPIC -o out/libHLVDD.DLL.so stubs/HLVDD/hlvdd.c
dotnet build PMplus.sln -nologo -v:q -clp:ErrorsOnly
# a display number of its own, so that runs beside it (other xvfb-run calls) do not take the same one;
# the test projects one after another (their forms all share the one X server); a test that hangs on a dialog is
# ended after 5 minutes, so that the run reports it instead of waiting for ever; -noreset (beside xvfb-run's default
# screen): Xvfb resets when its last client leaves and refuses a test host that connects during that reset
xvfb-run -a -n $((100 + RANDOM % 800)) -s "-screen 0 1280x1024x24 -noreset" dotnet test PMplus.sln --no-build -nologo -m:1 --blame-hang-timeout 5min --blame-hang-dump-type none
