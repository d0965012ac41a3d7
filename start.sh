#!/usr/bin/env bash
# Builds the program, lays out the working folder work/ when it is missing, starts the mail and FTP
# servers on loopback (ports of src/Datos/Config.ini) and runs the program there on the current
# DISPLAY; the servers stop when it exits.
set -euo pipefail
cd "$(dirname "$0")"
dotnet build src/EncendidoMimerel.vbproj -nologo -v q
[ -d work ] || ./preparar.sh work
cd work
valor() { sed -n "s/^$1=//p" 'C:\Encendido Mimerel\Config.ini' 2>/dev/null | tr -d '\r' || true; }
ftp=$(valor RutaFTP)
/usr/bin/python3 -m aiosmtpd -n -l "$(valor Host):$(valor Port)" -c aiosmtpd.handlers.Mailbox correo & smtp_pid=$!
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p "${ftp##*:}" -d ftp -u "$(valor UsuFTP)" -P "$(valor PassFTP)" >/dev/null 2>&1 & ftp_pid=$!
trap 'kill $smtp_pid $ftp_pid 2>/dev/null' EXIT
sleep 1
LANG=es_AR.UTF-8 mono ../src/bin/Debug/net48/EncendidoMimerel.exe
