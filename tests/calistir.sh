#!/usr/bin/env bash
# Builds and runs the tests, each test class in a test host of its own: the program's default
# forms and its SolidWorks session live once per process, as they do in the program. Xvfb runs with
# -noreset: by default it resets when its last client leaves, and a connection that comes during the
# reset is dropped (System.Drawing's short first connection is followed at once by Windows Forms'
# own, so under load Mono could not open the display).
set -euo pipefail
cd "$(dirname "$0")"
dotnet build dradaRia.Tests.vbproj
sonuc=0
gunluk=$(mktemp)
for sinif in $(grep -ho "^Public Class [A-Za-z]*Test\b" *.vb | awk '{print $3}'); do
  MONO_IOMAP=all timeout 600 xvfb-run -a -s "-screen 0 1280x1024x24 -noreset" dotnet test dradaRia.Tests.vbproj --no-build \
    --filter "FullyQualifiedName~dradaRia.Tests.$sinif." --logger "console;verbosity=normal" 2>&1 | tee -a "$gunluk" || sonuc=1
done
echo "$(grep -c '^  Passed ' "$gunluk") passed, $(grep -c '^  Failed ' "$gunluk") failed"
rm -f "$gunluk"
exit $sonuc
