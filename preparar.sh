#!/usr/bin/env bash
# Lays out the program's working folder (argument, e.g. work) from the data files of src/ and the
# sample data of stubs/. Under Mono each Windows path the code names, such as
# C:\Encendido Mimerel\Config.ini, is one file name with backslashes inside this folder.
set -euo pipefail
raiz=$(cd "$(dirname "$0")" && pwd)
mkdir -p "$1" && cd "$1"
B='C:\Encendido Mimerel'
E="$B\\Encendido Mimerel"
cp "$raiz/src/Datos/Config.ini" "$B\\Config.ini"
valor() { sed -n "s/^$1=//p" "$B\\Config.ini" | tr -d '\r'; }
sqlite3 "$B\\cliente.dat" < "$raiz/src/Datos/cliente.sql"
cat "$raiz/src/Datos/catalogo.sql" "$raiz/stubs/datos/muestra.sql" | sqlite3 "$(valor RutaBase)"
for f in "$raiz"/src/Iconos/*.ico; do cp "$f" "$E\\Iconos\\$(basename "$f")"; done
for f in "$raiz"/src/imagenes/*; do cp "$f" "$E\\imagenes\\$(basename "$f")"; done
cp "$raiz/stubs/datos/foto.jpg" "$E\\imagenes\\FOTOS\\NGK\\BU-1001.jpg"
mkdir -p "$E\\pedidos\\" ftp
# The FTP server offers the newer sample catalogue under ArchFTP's name, dated as its articles.
cat "$raiz/src/Datos/catalogo.sql" "$raiz/stubs/datos/muestra.sql" "$raiz/stubs/datos/actualizacion.sql" | sqlite3 "ftp/$(valor ArchFTP)"
touch -d 2026-12-01 "ftp/$(valor ArchFTP)"
