#!/usr/bin/env bash
# Builds VREC and starts it under Mono (Xvfb :99 where no display is set) against the stand-ins.
set -e
cd "$(dirname "$0")/.."
bash scripts/install.sh
. scripts/env.sh
# A window manager (openbox) gives the forms their title bars, where the display has none.
xprop -root _NET_SUPPORTING_WM_CHECK 2>/dev/null | grep -q "window id" || (openbox >/dev/null 2>&1 &)
dotnet build src/VREC.vbproj -nologo -v q -clp:ErrorsOnly
cp stubs/DradariaMeny/bin/Debug/net48/DradariaMeny.exe src/bin/Debug/net48/
exec mono src/bin/Debug/net48/VREC.exe "$@"
