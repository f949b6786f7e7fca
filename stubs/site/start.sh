#!/usr/bin/env bash
# Starts the stand-in for the procurement site zakupki.gov.ru (zakupki.py) in the background on
# 127.0.0.1:80, unless something already answers there. zakupki.gov.ru must resolve to 127.0.0.1
# (/etc/hosts). Requests are logged to $TENDERMAN_SITE_LOG (default /tmp/tenderman-site.log).
here="$(cd "$(dirname "$0")" && pwd)"
port="${1:-80}"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$port") 2>/dev/null; }
up && exit 0
nohup /usr/bin/python3 "$here/zakupki.py" "$port" >/tmp/tenderman-site.out 2>&1 &
for _ in $(seq 50); do up && exit 0; sleep 0.1; done
echo "site stand-in did not start, see /tmp/tenderman-site.out" >&2; exit 1
