#!/bin/bash
# Starts the Outlook stand-in on a mailbox folder of .eml files, after placing what an install
# would: the shipped pattern files, the qpdf wrapper where "Pasta QPDF" points by default and the
# sync script stand-ins (each only when absent). Usage: bash stubs/start.sh MAILBOX_FOLDER
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
docs="$HOME/OJTools/ExportarEmails"
mkdir -p "$docs/config" "$docs/scripts" "$HOME/AlreVo/ExportarEmails/qpdf"
cp -n "$root"/src/config/regex_nuipc.txt "$root"/src/config/regex_ref.txt "$docs/config/"
cp -n "$root/stubs/qpdf/qpdf.exe" "$HOME/AlreVo/ExportarEmails/qpdf/"
cp -n "$root"/stubs/scripts/* "$docs/scripts/"
cd "$root/stubs/Outlook/bin/Debug/net48"
MONO_IOMAP=all exec mono Outlook.exe "$(cd "$1" && pwd)"
