#!/usr/bin/env bash
# Builds the program and the tests, then runs the tests under Xvfb (forms need a display).
set -euo pipefail
cd "$(dirname "$0")"
export MONO_IOMAP=all
dotnet build tests/MilazoRenteRa.Tests.vbproj -nologo -v q
set +e
out=$(mktemp)
xvfb-run -a mono tests/bin/Debug/net48/xunit.console.exe \
  tests/bin/Debug/net48/MilazoRenteRa.Tests.dll | tee "$out"
rc=${PIPESTATUS[0]}
sed -n 's/.*Total: \([0-9]*\), Errors: \([0-9]*\), Failed: \([0-9]*\), Skipped: \([0-9]*\).*/\1 \2 \3 \4/p' "$out" |
  while read -r t e f s; do echo "$((t - e - f - s)) passed, $((e + f)) failed, $s skipped"; done
exit $rc
