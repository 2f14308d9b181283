#!/usr/bin/env bash
# Builds the program and its tests, then runs every test under Xvfb on fresh test databases.
# An argument narrows the run to the tests whose full name matches it (a regular expression).
set -uo pipefail
cd "$(dirname "$0")/.."
delfin=${VR_DELFIN_DB:-delfin_test}; company=${VR_COMPANY_DB:-ventaruta_test}
scripts/setup.sh fresh "$delfin" "$company" || exit 1
dotnet build tests/VentaRuta.Tests -c Release -nologo -v q -clp:ErrorsOnly || exit 1
log=$(mktemp)
VR_DELFIN_DB=$delfin MONO_IOMAP=all timeout 2400 xvfb-run -a -s "-screen 0 1280x1024x24" \
  mono tests/VentaRuta.Tests/bin/Release/net48/VentaRuta.Tests.exe "$@" 2>&1 | tee "$log"
status=${PIPESTATUS[0]}
summary=$(grep -E '^[0-9]+ passed, [0-9]+ failed' "$log" | tail -1)
rm -f "$log"
[ -n "$summary" ] || { echo "no summary line: the run did not finish"; exit 1; }
[ "$status" -eq 0 ] && echo "$summary" | grep -q ', 0 failed'
