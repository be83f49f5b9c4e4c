#!/usr/bin/env bash
# ./run.sh test: installs what is missing (Debian's mono-devel, xvfb, xauth), builds, and runs the
# tests under Xvfb. ./run.sh start: builds and starts the add-in in the stand-in Excel host.
# Both start the stand-in rates site on a loopback port and reach it as the HTTP proxy.
set -euo pipefail
cd "$(dirname "$0")"
if ! dpkg -s mono-devel xvfb xauth >/dev/null 2>&1; then
  apt-get update && DEBIAN_FRONTEND=noninteractive apt-get install -y mono-devel xvfb xauth
fi
dotnet build tests/ForeignExchangeRate.Tests.vbproj -nologo -v q
dotnet build stubs/RatesSite/RatesSite.vbproj -nologo -v q

port=${RATES_PORT:-18080}
export http_proxy=http://127.0.0.1:$port MONO_IOMAP=all
mono stubs/RatesSite/bin/Debug/net48/RatesSite.exe "$port" &
site=$!
trap 'kill $site 2>/dev/null || true' EXIT
for _ in $(seq 50); do (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null && break; sleep 0.2; done

case "${1:-}" in
  test)
    packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
    xvfb-run -a mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
      tests/bin/Debug/net48/ForeignExchangeRate.Tests.dll -parallel none -noshadow ;;
  start)
    mono src/bin/Debug/net48/ExcelHost.exe src/bin/Debug/net48/ForeignExchangeRate.dll ;;
  *) echo "usage: ./run.sh test|start" >&2; exit 2 ;;
esac
