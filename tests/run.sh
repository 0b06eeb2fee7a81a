#!/usr/bin/env bash
# Builds everything, starts MariaDB and the stand-in server, and runs the tests under Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
dotnet build stubs/server/server.vbproj -nologo -v q
dotnet build tests/mivaRix.Tests/mivaRix.Tests.vbproj -nologo -v q
bash stubs/start.sh --server-only
trap 'bash stubs/start.sh --stop' EXIT
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit
# The operator folders, local databases and saved settings of the tests start empty in folders of their own.
export XDG_CONFIG_HOME="$(mktemp -d)" XDG_DATA_HOME="$(mktemp -d)"
xvfb-run -a dotnet test tests/mivaRix.Tests/mivaRix.Tests.vbproj --no-build -nologo
