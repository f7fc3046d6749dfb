#!/usr/bin/env bash
# Inicia MensajeriaUDP bajo Mono. La primera vez deja en {SystemDrive}\Lanletec\MensajeriaUDP\
# la base de datos (hecha con src/Datos/MensajeriaUDP.sql), SetupMensajeriaUDP.xml y ringout.wav.
# SystemDrive apunta por defecto a la carpeta datos/ de esta copia. Los argumentos pasan al programa.
set -e
raiz=$(cd "$(dirname "$0")" && pwd)
export SystemDrive="${SystemDrive:-$raiz/datos}"
carpeta="$SystemDrive/Lanletec/MensajeriaUDP"
if [ ! -f "$carpeta/MensajeriaUDP.accdb" ]; then
    mkdir -p "$carpeta"
    sqlite3 "$carpeta/MensajeriaUDP.accdb" < "$raiz/src/Datos/MensajeriaUDP.sql"
    cp "$raiz/src/Datos/SetupMensajeriaUDP.xml" "$raiz/src/Datos/ringout.wav" "$carpeta/"
fi
export MONO_IOMAP=all
exec mono "$raiz/src/bin/Debug/net48/MensajeriaUDP.exe" "$@"
