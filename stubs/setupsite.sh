#!/usr/bin/env bash
# Stand-in for the setup's web site (www.setupsite.example and ptd.example), which can't be reached
# here: points both names at this machine and serves FILE as http://ptd.example/ptd/pressthedoor.exe
# on 127.0.0.1, port 80, with python3's http.server. Usage: stubs/setupsite.sh FILE
set -e
line="127.0.0.1 www.setupsite.example ptd.example"
grep -qxF "$line" /etc/hosts || echo "$line" >> /etc/hosts
root=$(mktemp -d)
mkdir "$root/ptd"
cp "$1" "$root/ptd/pressthedoor.exe"
exec python3 -m http.server 80 --bind 127.0.0.1 --directory "$root"
