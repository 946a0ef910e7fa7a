#!/bin/bash
# Stand-in for the sync scripts, which read one field of the court application's current record.
# The record here is processo_actual.txt beside the scripts, one name=value line a field. The value
# goes to the clipboard, then the status file is written in <MyDocuments>/OJTools/ExportarEmails/temp/.
# Usage: sync.sh FIELD STATUS_FILE
dir="$(cd "$(dirname "$0")" && pwd)"
value="$(grep -m1 "^$1=" "$dir/processo_actual.txt" | cut -d= -f2-)"
printf '%s' "$value" | xsel --clipboard --input
mkdir -p "$HOME/OJTools/ExportarEmails/temp"
echo ok > "$HOME/OJTools/ExportarEmails/temp/$2"
