#!/usr/bin/env bash
# Build and test PMplus: installs what is missing (Debian), builds PMplus.sln into out/, runs all tests under Mono and Xvfb.
set -euo pipefail
cd "$(dirname "$0")"
need=()
command -v mono >/dev/null || need+=(mono-complete)
command -v xvfb-run >/dev/null || need+=(xvfb xauth)
if [ ${#need[@]} -gt 0 ]; then
  export DEBIAN_FRONTEND=noninteractive
  apt-get update -qq
  apt-get install -y -qq "${need[@]}" >/dev/null
fi
export MONO_IOMAP=all
dotnet build PMplus.sln -nologo -v:q -clp:ErrorsOnly
xvfb-run -a dotnet test PMplus.sln --no-build -nologo
