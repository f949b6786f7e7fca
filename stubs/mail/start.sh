#!/usr/bin/env bash
# Starts the stand-in for the mail server (smtp.py) in the background on 127.0.0.1:25, unless
# something already answers there. smtp.mail.example must resolve to 127.0.0.1 (/etc/hosts).
# Messages land in $TENDERMAN_MAIL_DIR (default /tmp/tenderman-mail), see smtp.py.
here="$(cd "$(dirname "$0")" && pwd)"
port="${1:-25}"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
up && exit 0
nohup /usr/bin/python3 "$here/smtp.py" "$port" >/tmp/tenderman-mail.out 2>&1 &
for _ in $(seq 50); do up && exit 0; sleep 0.1; done
echo "mail stand-in did not start, see /tmp/tenderman-mail.out" >&2; exit 1
