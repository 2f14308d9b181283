#!/usr/bin/env bash
# Starts VentaRuta: MariaDB with the delfin and ventaruta databases (created from src/Database when
# missing), under the current DISPLAY or a new Xvfb.
set -euo pipefail
cd "$(dirname "$0")/.."
scripts/setup.sh delfin ventaruta
need=""  # what help (xdg-open, a PDF viewer) and the calculator stand-in (xcalc) need
command -v xdg-open >/dev/null || need="$need xdg-utils"
command -v mupdf >/dev/null || need="$need mupdf"
command -v xcalc >/dev/null || need="$need x11-apps"
[ -z "$need" ] || { apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq --no-install-recommends $need >/dev/null; }
dotnet build src -c Release -nologo -v q -clp:ErrorsOnly
export MONO_IOMAP=all PATH="$PWD/stubs:$PATH"
exe=src/bin/Release/net48/VentaRuta.exe
if [ -n "${DISPLAY:-}" ]; then exec mono "$exe"; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono "$exe"; fi
