#!/usr/bin/env bash
# Starts the stand-in for the data-logger module on the serial line (stubs/device): builds the
# modem-line preload library, runs module.py in the background on a fresh pseudo-terminal, fills
# Mono's file registry with the port entries that the program's ReadPort looks for, and gives the
# environment the program needs.
#   source stubs/device/start.sh          start (if not running) and export the environment
#   eval "$(stubs/device/start.sh)"       the same, from a script
#   stubs/device/start.sh stop            stop the module (its memory stays in state.json)
# MODULE_STUB_DIR (default /tmp/module-stub) holds the port link, registry, state, log and pid.

module_stub() {
  local here run link pid so key
  here=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
  run=${MODULE_STUB_DIR:-/tmp/module-stub}
  link=$run/ttyUSB0
  so=$run/ptymodem.so
  mkdir -p "$run"
  pid=$(cat "$run/module.pid" 2>/dev/null)

  if [ "$1" = stop ]; then
    if [ -n "$pid" ] && kill "$pid" 2>/dev/null; then
      # It saves its memory on the way out: wait, so the state file is final when this returns.
      while kill -0 "$pid" 2>/dev/null; do sleep 0.1; done
      echo "module stopped" >&2
    fi
    rm -f "$run/module.pid"
    return 0
  fi

  if [ ! -f "$so" ] || [ "$here/ptymodem.c" -nt "$so" ]; then
    gcc -shared -fPIC -O2 -o "$so" "$here/ptymodem.c" -ldl || return 1
  fi

  if [ -z "$pid" ] || ! kill -0 "$pid" 2>/dev/null || [ ! -L "$link" ]; then
    setsid python3 "$here/module.py" --link "$link" --state "$run/state.json" \
      >>"$run/module.log" 2>&1 </dev/null &
    echo $! >"$run/module.pid"
    for _ in $(seq 50); do [ -L "$link" ] && break; sleep 0.1; done
    [ -L "$link" ] || { echo "module did not start, see $run/module.log" >&2; return 1; }
  fi

  key=$(sed -n 's/.*UsbKey As String = "\(.*\)".*/\1/p' "$here/../../001_CL27/src/clsDataCfgV2_0_0.vb" 2>/dev/null)
  python3 "$here/fill_registry.py" "$run/registry" "$link" --usb-key "${key:-YOUR_USB_KEY}" || return 1
  echo "module on $link -> $(readlink "$link"), log $run/module.log" >&2
  MODULE_ENV="export MONO_REGISTRY_PATH=$run/registry LD_PRELOAD=$so"
}

if [ "${BASH_SOURCE[0]}" != "$0" ]; then
  module_stub "$@" && eval "$MODULE_ENV"
elif module_stub "$@"; then
  [ "$1" = stop ] || echo "$MODULE_ENV"
else
  exit 1
fi
