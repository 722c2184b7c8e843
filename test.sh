#!/usr/bin/env bash
# Builds AWG, its stand-ins and its tests, then runs the tests under Mono (and Xvfb when there is
# no display).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build AWG.sln -nologo -v q
dotnet build stubs/NeroEngine/NeroEngine.csproj -nologo -v q
out=tests/bin/Debug/net48
cp stubs/NeroEngine/bin/Debug/net48/Interop.NEROLib.dll "$out/"
export PATH="$PWD/stubs/bin:$PATH" MONO_IOMAP=all
# The program expects a Western code page as Encoding.Default, as on Windows.
if locale -a 2>/dev/null | grep -qi '^fr_FR.iso88591$'; then export LC_ALL=fr_FR.ISO-8859-1; fi
x=""; [ -n "${DISPLAY:-}" ] || x="xvfb-run -a"
cd "$out"
set +e
$x mono xunit.console.exe AWG.Tests.dll -appdomains denied -xml results.xml
rc=$?
set -e
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse("results.xml").getroot().find("assembly")
print("%s passed, %s failed" % (a.get("passed"), int(a.get("failed")) + int(a.get("errors"))))
PY
exit $rc
