#!/usr/bin/env bash
# Stand-in for the public postal-code web service (cep.republicavirtual.com.br) that the client and waiter
# screens ask for an address: points that host name at this machine (/etc/hosts), builds the VB stand-in
# (Cep.vbproj) and starts it on port 80, answering from ceps.txt. Needs root (hosts file, port 80).
#   bash stubs/cep/setup.sh        start (unless it answers already)
#   bash stubs/cep/setup.sh stop   stop the stand-in this script started
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
HOST=cep.republicavirtual.com.br
if [ "${1:-}" = stop ]; then
  [ -f /tmp/poker-cep.pid ] && kill "$(cat /tmp/poker-cep.pid)" && rm -f /tmp/poker-cep.pid
  exit 0
fi
grep -qE "^127\.0\.0\.1[[:space:]]+$HOST\$" /etc/hosts || echo "127.0.0.1 $HOST" >> /etc/hosts
responde() { (exec 3<>/dev/tcp/127.0.0.1/80) 2>/dev/null; }
if ! responde; then
  dotnet build "$here/Cep.vbproj" -nologo -v q -o "$here/bin" >/dev/null
  nohup mono "$here/bin/Cep.exe" "$here/ceps.txt" >/tmp/poker-cep.log 2>&1 &
  echo $! > /tmp/poker-cep.pid
  for _ in $(seq 100); do responde && break; sleep 0.1; done
fi
responde || { echo "postal-code stand-in did not start (see /tmp/poker-cep.log)"; exit 1; }
echo "postal-code stand-in answering for $HOST on port 80"
