#!/usr/bin/env bash
# Builds both parts (SLCOPYGDLib with its example, Regul5 with its stand-ins and tests),
# puts the configuration data where the program reads it, and runs the tests under Xvfb.
set -euo pipefail
root="$(cd "$(dirname "$0")/.." && pwd)"
cd "$root"
dotnet build SLCOPYGDLib/example/SLCOPYGDExample.csproj -nologo -v q -c Release
mono SLCOPYGDLib/example/bin/Release/net48/SLCOPYGDExample.exe
dotnet build Regul5/tests/Regul5.Tests.vbproj -nologo -v q -c Release
out=Regul5/tests/bin/Release/net48
bash stubs/native/build.sh "$out"
bash Regul5/install-data.sh
# The printer: cups-pdf, so that a print produces a PDF in ~/PDF.
if command -v cupsd >/dev/null; then
  lpstat -r 2>/dev/null | grep -q "is running" || cupsd
  for i in $(seq 20); do lpstat -r 2>/dev/null | grep -q "is running" && break; sleep 0.5; done
  lpadmin -p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -E 2>/dev/null || true
  lpadmin -d PDF 2>/dev/null || true
  # Prints land in this user's ~/PDF, where the tests look for them.
  sed -i "s|^Out .*|Out $HOME/PDF|" /etc/cups/cups-pdf.conf 2>/dev/null || true
fi
export MONO_IOMAP=all LD_LIBRARY_PATH="$root/$out${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1600x1000x24 >/dev/null 2>&1 &
  xvfb=$!
  trap 'kill $xvfb 2>/dev/null || true' EXIT
  export DISPLAY=:99
  sleep 2
fi
# libptyserial.so gives the simulated serial boards (pseudo-terminals) the modem lines Mono asks for;
# libwinpath.so lets libgdiplus open the program's image paths, written with backslashes.
LD_PRELOAD="$root/$out/libptyserial.so $root/$out/libwinpath.so" \
  mono ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe "$out/Regul5.Tests.dll" -parallel none -noshadow
