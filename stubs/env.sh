# Sourced by test.sh and start.sh: the environment the program runs in here (Mono, an X display,
# Russian locale, backslash paths) and the stand-ins from stubs/ that take the place of outside
# hosts. Idempotent: what already runs is left running.
export MONO_IOMAP=all LANG=ru_RU.UTF-8 LC_ALL=ru_RU.UTF-8
if [ -z "${DISPLAY:-}" ]; then
  export DISPLAY=:99
  if ! xdpyinfo -display :99 >/dev/null 2>&1 && ! pgrep -f "Xvfb :99" >/dev/null; then
    Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
    sleep 1
  fi
fi
