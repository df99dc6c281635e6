#!/bin/bash
# Compila o DralaLio e os testes e executa os testes sob Mono.
set -e
RAIZ="$(cd "$(dirname "$0")/.." && pwd)"
cd "$RAIZ"
export DRALALIO_SMTP_SERVIDOR=localhost DRALALIO_SMTP_PORTA=25 DRALALIO_SMTP_SSL=False
export LANG=pt_BR.UTF-8 LC_ALL=pt_BR.UTF-8 MONO_IOMAP=all LD_LIBRARY_PATH="$RAIZ/stubs/user32${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
dotnet build tests/DralaLio.Tests -nologo -v q -clp:ErrorsOnly
# Stand-ins de stubs/ (servidor do fornecedor, mstsc.exe) para os testes que os usam
bash scripts/servidores.sh > /dev/null
export PATH="$RAIZ/stubs/bin:$PATH"
# Os formulários precisam de uma tela: sem DISPLAY, um Xvfb só para os testes
if [ -z "$DISPLAY" ]; then
  Xvfb :97 -screen 0 1280x800x24 >/dev/null 2>&1 &
  XVFB=$!
  trap 'kill $XVFB' EXIT
  export DISPLAY=:97
  sleep 1
fi
# O executor fica ao lado dos testes: o programa grava log e notificações na pasta do executável
SAIDA=tests/DralaLio.Tests/bin/Debug/net48
cp -n ~/.nuget/packages/xunit.runner.console/2.9.3/tools/net48/* $SAIDA/
# e usa a configuração do programa (endpoints dos serviços web), como o DralaLio.exe
cp src/bin/Debug/net48/DralaLio.exe.config $SAIDA/xunit.console.exe.config
set +e
rm -f /tmp/dralalio-testes.xml
mono $SAIDA/xunit.console.exe $SAIDA/DralaLio.Tests.dll -noappdomain -xml /tmp/dralalio-testes.xml
# O resultado vem do relatório: o Mono às vezes aborta ao finalizar a parte gráfica (libgdiplus)
# depois que todos os testes já terminaram.
python3 - <<'PY'
import sys, xml.etree.ElementTree as ET
a = ET.parse('/tmp/dralalio-testes.xml').getroot().find('assembly')
falhas = int(a.get('failed')) + int(a.get('errors', 0))
print(f"{int(a.get('passed'))} passed, {falhas} failed, {a.get('skipped')} skipped")
sys.exit(1 if falhas or int(a.get('total')) == 0 else 0)
PY
