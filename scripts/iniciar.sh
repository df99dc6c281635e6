#!/bin/bash
# Compila e inicia o DralaLio sob Mono, com os stand-ins de stubs/ (scripts/servidores.sh). Aceita os parâmetros do programa (/servidorts,
# /noupdate, /testeconexao, ...). Sem DISPLAY, abre um Xvfb (:98) com bandeja (trayer).
set -e
RAIZ="$(cd "$(dirname "$0")/.." && pwd)"
bash "$RAIZ/scripts/ambiente.sh"
cd "$RAIZ"
dotnet build src -nologo -v q -clp:ErrorsOnly
bash "$RAIZ/scripts/servidores.sh"
export PATH="$RAIZ/stubs/bin:$PATH"
export DRALALIO_SMTP_SERVIDOR=localhost DRALALIO_SMTP_PORTA=25 DRALALIO_SMTP_SSL=False
export LANG=pt_BR.UTF-8 LC_ALL=pt_BR.UTF-8 MONO_IOMAP=all LD_LIBRARY_PATH="$RAIZ/stubs/user32${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:98
  if ! xdpyinfo >/dev/null 2>&1; then
    Xvfb $DISPLAY -screen 0 1280x800x24 >/dev/null 2>&1 &
    sleep 1
    trayer --edge bottom --align left --widthtype pixel --width 200 >/dev/null 2>&1 &
  fi
fi
# Pasta atual: a do executável (as unidades mapeadas pelo "net use" ficam nela)
cd src/bin/Debug/net48
exec mono DralaLio.exe "$@"
