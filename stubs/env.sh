# Sourced by test.sh and start.sh: the environment the program runs in here (Mono, an X display,
# Russian locale, backslash paths) and the stand-ins from stubs/ that take the place of outside
# hosts, their names pointed at this machine. Idempotent: what already runs is left running.
export MONO_IOMAP=all LANG=ru_RU.UTF-8 LC_ALL=ru_RU.UTF-8
stubs="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
up() { (exec 3<>"/dev/tcp/127.0.0.1/$1") 2>/dev/null; }
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  if ! pgrep -f "Xvfb :99" >/dev/null; then
    Xvfb :99 -screen 0 1920x1200x24 >/dev/null 2>&1 &
    sleep 1
  fi
fi
for host in zakupki.gov.ru ftp.zakupki.gov.ru smtp.mail.example; do
  grep -q " $host\$" /etc/hosts || echo "127.0.0.1 $host" >> /etc/hosts
done
bash "$stubs/shell/setup.sh" >/dev/null
bash "$stubs/site/start.sh"
bash "$stubs/mail/start.sh"
up 21 || { nohup /usr/bin/python3 "$stubs/ftp/serve.py" >/tmp/tenderman-ftp.log 2>&1 & }
if ! up 2410; then
  dotnet build "$stubs/TenderServer/TenderServer.vbproj" -nologo -v q >/dev/null
  nohup mono "$stubs/TenderServer/bin/Debug/net48/TenderServer.exe" 2410 >/tmp/tenderserver.log 2>&1 &
fi
for _ in $(seq 100); do up 21 && up 2410 && break; sleep 0.1; done
