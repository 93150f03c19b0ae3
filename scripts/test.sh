#!/usr/bin/env bash
# The test command: installs what is needed, builds every part, starts the services the tests use
# (PostgreSQL with the SQL Server stand-in, the web host, Xvfb), runs every test project under mono,
# stops what it started, and exits non-zero when a test fails.
set -uo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
cd "$top"
bash scripts/install.sh && dotnet build Enterprise.slnx -v q -nologo || exit 1
up() { (echo > "/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
started=()
up 1433 || started+=(sqlserver)
up 9000 || started+=(fastcgi)
up 8080 || started+=(nginx)
pg_down=$(pg_lsclusters -h | grep -c down)
stop() {
  for s in "${started[@]}"; do [ -f ".run/$s.pid" ] && kill "$(cat ".run/$s.pid")" 2>/dev/null; done
  [ -n "${xvfb:-}" ] && kill "$xvfb" 2>/dev/null
  [ "$pg_down" -gt 0 ] && pg_ctlcluster "$(ls /etc/postgresql | sort -n | tail -1)" main stop
  return 0
}
trap stop EXIT
bash scripts/db.sh && bash scripts/web.sh || exit 1
if [ -z "${DISPLAY:-}" ]; then
  # -noreset: a server that resets when its last client leaves now and then refuses the next one.
  Xvfb :99 -screen 0 1024x768x24 -noreset > /dev/null 2>&1 &
  xvfb=$!
  export DISPLAY=:99
  sleep 1
fi
runner=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
passed=0 failed=0 status=0
for dll in 00*/tests/bin/Debug/net48/*.Tests.dll; do
  # Mono can deadlock when the runner unloads a test app domain (a thread abort that lands in its timer
  # thread's sort turns into an unhandled exception, whose exit waits on the unload). So an assembly runs
  # in the runner's own domain, unless it has a config file of its own (002's connection string) to load;
  # and a project that still hangs fails after ten minutes.
  domains=denied
  [ -f "$dll.config" ] && domains=ifavailable
  out=$(timeout -k 10 600 mono "$runner" "$dll" -appdomains $domains 2>&1) || status=1
  echo "$out"
  counts=($(echo "$out" | grep -oE 'Total: [0-9]+, Errors: [0-9]+, Failed: [0-9]+, Skipped: [0-9]+' | grep -oE '[0-9]+'))
  if [ ${#counts[@]} -eq 4 ]; then
    passed=$((passed + counts[0] - counts[1] - counts[2] - counts[3])) failed=$((failed + counts[1] + counts[2]))
  else
    failed=$((failed + 1)) status=1
  fi
done
echo "$passed passed, $failed failed"
exit $status
