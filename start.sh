#!/usr/bin/env bash
# Builds AWG with its stand-ins and starts it under Mono (and Xvfb when there is no display).
# An optional folder goes on to the program, which opens on it.
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$here/AWG.sln" -nologo -v q
dotnet build "$here/stubs/NeroEngine/NeroEngine.csproj" -nologo -v q
out="$here/AWG/src/bin/Debug/net48"
cp "$here/stubs/NeroEngine/bin/Debug/net48/Interop.NEROLib.dll" "$out/"
# Windows' burn area, which BurnViaWindows stages the album in, and the desktop that Windows
# always has, where EndUI writes its shortcut.
mkdir -p "${XDG_DATA_HOME:-$HOME/.local/share}/Microsoft/CD Burning"
mkdir -p "$HOME/Desktop"
export PATH="$here/stubs/bin:$PATH" MONO_IOMAP=all
# The program expects a Western code page as Encoding.Default, as on Windows.
if locale -a 2>/dev/null | grep -qi '^fr_FR.iso88591$'; then export LC_ALL=fr_FR.ISO-8859-1; fi
x=""; [ -n "${DISPLAY:-}" ] || x="xvfb-run -a"
cd "$out"
exec $x mono AWG.exe "$@"
