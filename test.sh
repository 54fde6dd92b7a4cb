#!/usr/bin/env bash
# Builds everything, starts the stand-in servers, runs every test under Mono and Xvfb.
set -u
cd "$(dirname "$0")"
export MONO_IOMAP=all PATH="$PWD/stubs:$PATH" XDG_OPEN_LOG=/tmp/brilatia-xdg-open.log LD_LIBRARY_PATH="$PWD/stubs/winmm"
dotnet build BrilaTia.slnx -nologo -v q -clp:ErrorsOnly || exit 1
rm -rf /tmp/brilatia-locker
mono stubs/Servers/bin/Debug/net48/LockerServer.exe 80 5050 /tmp/brilatia-locker > /tmp/brilatia-server.log 2>&1 &
server=$!
trap 'kill $server 2>/dev/null' EXIT
for i in $(seq 50); do (exec 3<>/dev/tcp/127.0.0.1/80) 2>/dev/null && break; sleep 0.2; done
runner=$(dotnet nuget locals global-packages -l | sed "s/^[^:]*: //")xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
passed=0; failed=0
for t in tests/*/bin/Debug/net48/*.Tests.dll; do
  out=$(xvfb-run -a -s "-screen 0 1280x1024x24" mono "$runner" "$t" -parallel none 2>&1)
  echo "$out"
  sum=$(echo "$out" | grep -E "^\s+\S+\s+Total: " | tail -1)
  [ -n "$sum" ] || { failed=$((failed + 1)); continue; }
  t_total=$(echo "$sum" | sed -E 's/.*Total: ([0-9]+).*/\1/'); t_bad=$(echo "$sum" | sed -E 's/.*Errors: ([0-9]+), Failed: ([0-9]+).*/\1 \2/')
  t_skip=$(echo "$sum" | sed -E "s/.*Skipped: ([0-9]+).*/\1/")
  set -- $t_bad; passed=$((passed + t_total - $1 - $2 - t_skip)); failed=$((failed + $1 + $2))
done
echo "$passed passed, $failed failed"
[ "$failed" = 0 ]
