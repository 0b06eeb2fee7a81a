#!/usr/bin/env bash
# Builds everything, starts MariaDB and the stand-in server, and runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/server/server.vbproj -nologo -v q
dotnet build tests/mivaRix.Tests/mivaRix.Tests.vbproj -nologo -v q
bash stubs/start.sh --server-only
trap 'bash stubs/start.sh --stop' EXIT
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit Temp=${TMPDIR:-/tmp}
run() {
  # The operator folders, local databases and saved settings of a run start empty in folders of their own.
  XDG_CONFIG_HOME="$(mktemp -d)" XDG_DATA_HOME="$(mktemp -d)" \
    xvfb-run -a dotnet test tests/mivaRix.Tests/mivaRix.Tests.vbproj --no-build -nologo --blame-hang-timeout 4m --blame-hang-dump-type none "$@" 2>&1 | tee "$log"
  return "${PIPESTATUS[0]}"
}
log=$(mktemp)
# The tests that end the program (the crash window's, Exit's) end with it the console the other
# tests share: they run in a test run of their own, first.
alone="Category=EndsTheProgram"
run --filter "$alone" || run --filter "$alone" || exit 1
rest="Category!=EndsTheProgram"
run --filter "$rest" && exit 0
# The tests share one console whose background pollers (visitors, requests, operator chats) keep
# running between tests: a crashed or hung run (a test still running after 4 minutes) is run once
# more whole; then each test that failed, once more on its own.
failed() { grep -oE '^\s+Failed mivaRix\.Tests\.[A-Za-z0-9_.]+' "$log" | awk '{print $2}' | sort -u; }
if grep -q "Test Run Aborted" "$log" || [ -z "$(failed)" ]; then
  echo "Running the tests once more"
  run --filter "$rest" && exit 0
fi
list=$(failed)
[ -n "$list" ] || exit 1
rc=0
for t in $list; do
  echo "Running $t once more, alone"
  run --filter "FullyQualifiedName=$t" || rc=1
done
exit $rc
