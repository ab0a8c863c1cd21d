#!/usr/bin/env bash
# Starts the program under Mono with the stand-ins it needs from stubs/: the data-logger module
# on a pseudo-terminal (stubs/device) and the remote-config web server on localhost:59999
# (stubs/webserver), seeded with the group that the module's factory settings name. Both stop
# when the program ends. Without a desktop: xvfb-run -a ./start.sh
set -e
cd "$(dirname "$0")"
root=$PWD
exe=001_CL27/src/bin/Debug/net48/CL27.exe
[ -f "$exe" ] || dotnet build CL27.slnx
source stubs/device/start.sh
web=${WEB_STUB_DIR:-/tmp/web-stub}
python3 stubs/webserver/server.py seed --data "$web" --group LOGGERS --key 1234 \
  --device "LOGGER01:0001:CL27:Module on the serial line"
python3 stubs/webserver/server.py serve --port 59999 --data "$web" >>"$web/server.log" 2>&1 &
webpid=$!
trap 'kill $webpid 2>/dev/null; "$root/stubs/device/start.sh" stop' EXIT
cd "$(dirname "$exe")"
MONO_IOMAP=all mono CL27.exe
