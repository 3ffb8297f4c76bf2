#!/bin/bash
# Inicia o programa: instala o que faltar, sobe o banco, compila e abre o login.
set -e
cd "$(dirname "$0")/.."
bash scripts/instalar.sh
bash db/setup.sh
bash scripts/correio.sh
dotnet build src/FatTransmissoNET.vbproj -v q -nologo
if [ -z "$DISPLAY" ]; then
  export DISPLAY=:99
  pgrep -f "Xvfb :99" >/dev/null || { Xvfb :99 -screen 0 1280x1024x24 -noreset >/dev/null 2>&1 & sleep 2; }
fi
# Como o Windows, que procura primeiro na pasta do programa o que ele chama só pelo nome (explorer.exe).
export PATH="$PWD/src/bin/Debug/net48:$PATH"
MONO_IOMAP=all LANG=pt_BR.UTF-8 exec mono src/bin/Debug/net48/FatTransmissoNET.exe
