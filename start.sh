#!/usr/bin/env bash
# Starts Label Tasks under Mono with its stand-ins: the CUPS PDF printer, the Label Design
# registration and the local mail server. Headless machines: xvfb-run -a ./start.sh [file.LAB]
set -eu
cd "$(dirname "$0")"
out=src/bin/Release/net48
[ -f "$out/LabelTasks.exe" ] || dotnet build src/LabelTasks.vbproj -c Release -nologo -v q
bash stubs/cups-pdf.sh
mkdir -p "${XDG_CONFIG_HOME:-$HOME/.config}"
sh stubs/register-labeldesign.sh "$out" >/dev/null
mono "$out/MailServer/MailServer.exe" 2525 "$HOME/LabelTasksMail" &
mailer=$!
trap 'kill $mailer 2>/dev/null' EXIT
MONO_IOMAP=all mono "$out/LabelTasks.exe" "$@"
