#!/bin/sh
# Stand-in for the upload tool that the registry value CeePath names. Started with CFASL, it
# sends each .cee file of the feedback folder by moving it into the sent folder beside that
# folder, and prints one line per file. CEE_DIR names another feedback folder.
[ "$1" = CFASL ] || exit 1
cee="${CEE_DIR:-${XDG_CONFIG_HOME:-$HOME/.config}/comhpcpcasl/comhpcpcasl/1.0.0.0/cee}"
mkdir -p "$cee/../sent"
for file in "$cee"/*.cee; do
    [ -e "$file" ] || continue
    mv "$file" "$cee/../sent/" && echo "sent $(basename "$file")"
done
