#!/bin/bash
# Compila e inicia os stand-ins de stubs/: o servidor do fornecedor (HTTP 80, integração 9000,
# SMTP 25) e os programas do Windows (mstsc.exe, ge.exe, o atalho .connect, o instalador do
# plugin, o AutoUpdate e as ferramentas administrativas). Pasta de dados do servidor:
# $DRALALIO_DADOS (/var/tmp/dralalio-servidor).
# Pode ser executado várias vezes; o servidor já em execução é mantido.
set -e
RAIZ="$(cd "$(dirname "$0")/.." && pwd)"
DADOS="${DRALALIO_DADOS:-/var/tmp/dralalio-servidor}"
cd "$RAIZ"
dotnet build stubs/Servidor -nologo -v q -clp:ErrorsOnly
dotnet build stubs/Programas -nologo -v q -clp:ErrorsOnly

PROG=stubs/Programas/bin/Debug/net48/Programas.exe
mkdir -p stubs/bin "$DADOS/arquivos"
cp "$PROG" stubs/bin/mstsc.exe
cp "$PROG" stubs/bin/ge.exe
# Ferramentas dos botões administrativos no servidor de terminais. O Mono acha o programa no PATH
# mas passa ao runtime só o nome; por isso cada uma é um script que inicia a sua cópia.
mkdir -p stubs/bin/ferramentas
for f in explorer.exe cmd.exe certmgr.msc inetcpl.cpl; do
  cp "$PROG" stubs/bin/ferramentas/$f
  printf '#!/bin/sh\nexec mono "%s" "$@"\n' "$RAIZ/stubs/bin/ferramentas/$f" > stubs/bin/$f
  chmod +x stubs/bin/$f
done
# Cópias do runtime com o nome do processo que o DralaLio procura (MSTSC, GE)
cp -u "$(readlink -f "$(command -v mono)")" stubs/bin/mstsc
cp -u "$(readlink -f "$(command -v mono)")" stubs/bin/ge

# Arquivos que o site serve em /arquivos/
SAIDA=src/bin/Debug/net48
cp "$PROG" "$DADOS/arquivos/modelo.connect"
cp "$PROG" "$DADOS/arquivos/Setup-DralaLio.exe"
cp "$PROG" "$DADOS/arquivos/AutoUpdateW.exe"
cp "$SAIDA/DralaLio.exe" "$SAIDA/MySql.Data.dll" "$SAIDA/ICSharpCode.SharpZipLib.dll" "$DADOS/arquivos/"
cp "$SAIDA/DralaLio.exe.config" "$DADOS/arquivos/DralaLio.exe.txt"
[ -f "$DADOS/arquivos/Dralalio.exe.info" ] || monodis --assembly "$SAIDA/DralaLio.exe" | awk '/^Version:/{printf "%s", $2}' > "$DADOS/arquivos/Dralalio.exe.info"
[ -f "$DADOS/arquivos/termos.html" ] || printf '<html><body><h3>Termos de uso do Integrador DralaLio</h3><p>Texto dos termos de uso.</p></body></html>' > "$DADOS/arquivos/termos.html"

# Servidor do fornecedor
if ! (exec 3<>/dev/tcp/127.0.0.1/9000) 2>/dev/null; then
  export LANG=pt_BR.UTF-8 LC_ALL=pt_BR.UTF-8
  nohup mono stubs/Servidor/bin/Debug/net48/Servidor.exe "$DADOS" > "$DADOS/servidor.log" 2>&1 &
  for i in $(seq 1 50); do (exec 3<>/dev/tcp/127.0.0.1/9000) 2>/dev/null && break; sleep 0.2; done
fi
