#!/bin/bash
# Compila o DralaLio e os testes e executa os testes sob Mono.
set -e
RAIZ="$(cd "$(dirname "$0")/.." && pwd)"
cd "$RAIZ"
export LANG=pt_BR.UTF-8 LC_ALL=pt_BR.UTF-8 MONO_IOMAP=all
dotnet build tests/DralaLio.Tests -nologo -v q -clp:ErrorsOnly
RUNNER=$(ls ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe)
set +e
mono "$RUNNER" tests/DralaLio.Tests/bin/Debug/net48/DralaLio.Tests.dll -noappdomain -xml /tmp/dralalio-testes.xml
RC=$?
python3 - <<'PY'
import xml.etree.ElementTree as ET
a = ET.parse('/tmp/dralalio-testes.xml').getroot().find('assembly')
print(f"{int(a.get('passed'))} passed, {int(a.get('failed')) + int(a.get('errors', 0))} failed, {a.get('skipped')} skipped")
PY
exit $RC
