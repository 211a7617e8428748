#!/bin/bash
# Builds both parts, prepares this machine (setup.sh) and runs the tests of both parts under Mono
# on a virtual display. Ends with the line "N passed, N failed".
cd "$(dirname "$0")"
export MONO_IOMAP=all LANG=es_AR.UTF-8
dotnet build LanteVia.slnx -nologo -v q || { echo "0 passed, 1 failed"; exit 1; }
SUDO=; [ "$(id -u)" = 0 ] || SUDO=sudo
$SUDO bash setup.sh || { echo "0 passed, 1 failed"; exit 1; }
RUNNER=${NUGET_PACKAGES:-$HOME/.nuget/packages}/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe
mkdir -p TestResults
passed=0; failed=0
for dll in NumericBox/tests/bin/Debug/net48/NumericBox.Tests.dll LanteVia/tests/bin/Debug/net48/LanteVia.Tests.dll; do
    name=$(basename "$dll" .dll)
    rm -f "TestResults/$name.xml"
    (cd "$(dirname "$dll")" && timeout 3000 xvfb-run -a mono "$RUNNER" "$(basename "$dll")" -noshadow -noappdomain -xml "$OLDPWD/TestResults/$name.xml")
    if [ -f "TestResults/$name.xml" ]; then
        read p f < <(python3 -c "import sys,xml.etree.ElementTree as E; a=E.parse(sys.argv[1]).getroot().find('assembly'); print(int(a.get('passed')), int(a.get('failed'))+int(a.get('errors') or 0))" "TestResults/$name.xml")
    else
        p=0; f=1
    fi
    passed=$((passed+p)); failed=$((failed+f))
done
echo "$passed passed, $failed failed"
[ "$failed" = 0 ]
