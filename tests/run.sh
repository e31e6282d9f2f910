#!/usr/bin/env bash
# Builds the library, its stand-ins and tests, starts the SMTP stand-in, and runs every test
# under Mono on a virtual display. Usage: bash tests/run.sh   (as root, from any folder)
set -e
root=$(cd "$(dirname "$0")/.." && pwd)
export MONO_IOMAP=all
need=""
for c in mono:mono-complete cert-sync:mono-complete xvfb-run:xvfb xauth:xauth openssl:openssl; do
  command -v "${c%%:*}" >/dev/null || need="$need ${c#*:}"
done
if [ -n "$need" ]; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $need >/dev/null
fi
dotnet build "$root/tests" -v q -nologo
dotnet build "$root/stubs/SmtpServer" -v q -nologo
dotnet build "$root/examples/Example" -v q -nologo
pidfile=$root/stubs/SmtpServer/bin/cert/server.pid
stop_smtp() { [ -f "$pidfile" ] && kill "$(cat "$pidfile")" 2>/dev/null; rm -f "$pidfile"; }
stop_smtp || true
trap 'stop_smtp || true' EXIT
"$root/stubs/SmtpServer/start.sh"
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
xvfb-run -a -s "-screen 0 1024x768x24" mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" \
  "$root/tests/bin/Debug/net48/PelvaVel.Tests.dll" -parallel none
