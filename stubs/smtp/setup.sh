#!/usr/bin/env bash
# Stand-in for the club's mail server (the SMTP server that email.ini names), which can't be had here:
# Debian's python3-aiosmtpd on 127.0.0.1:2525, keeping every message it receives as a file in a Maildir,
# $POKER_MAIL_DIR/new (default /tmp/poker-mail/new). email.ini then names: 2525, 127.0.0.1, any account and
# password, False (no SSL).
#   bash stubs/smtp/setup.sh        start (unless it answers already)
#   bash stubs/smtp/setup.sh stop   stop the stand-in this script started
set -euo pipefail
DIR=${POKER_MAIL_DIR:-/tmp/poker-mail}
if [ "${1:-}" = stop ]; then
  [ -f /tmp/poker-smtp.pid ] && kill "$(cat /tmp/poker-smtp.pid)" && rm -f /tmp/poker-smtp.pid
  exit 0
fi
mkdir -p "$DIR/new" "$DIR/cur" "$DIR/tmp"
responde() { (exec 3<>/dev/tcp/127.0.0.1/2525) 2>/dev/null; }
if ! responde; then
  nohup /usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:2525 -c aiosmtpd.handlers.Mailbox "$DIR" >/tmp/poker-smtp.log 2>&1 &
  echo $! > /tmp/poker-smtp.pid
  for _ in $(seq 100); do responde && break; sleep 0.1; done
fi
responde || { echo "SMTP stand-in did not start (see /tmp/poker-smtp.log)"; exit 1; }
echo "SMTP stand-in on 127.0.0.1:2525; mails land in $DIR/new"
