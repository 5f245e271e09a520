#!/bin/sh
# Standardprogramm neuer Jobs: kopiert die in BB_FILES_LISTFILE aufgeführten Dateien und Ordner
# in den Ordner BB_ARCHIVE. JobThread setzt Pfade mit Leerzeichen in Anführungszeichen.
ziel=$(printf '%s' "$BB_ARCHIVE" | tr -d '"')
mkdir -p "$ziel" || exit 1
tr -d '"\r' < "$(printf '%s' "$BB_FILES_LISTFILE" | tr -d '"')" | while IFS= read -r datei; do
  [ -z "$datei" ] || cp -R "$datei" "$ziel/" || exit 1
done
