#!/usr/bin/env bash
# bash run.sh test: installs what is missing, builds, and runs all tests.
# bash run.sh start: builds and starts the program here.
# Both run against the stand-ins in stubs/. The test keeps its state in a scratch folder that is removed
# at the end; the start keeps it in .state/, from one start to the next.
set -eu
cd "$(dirname "$0")"
root=$PWD
mode=${1:-test}
shift || true

if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || [ ! -e /usr/lib/mono/4.5/System.Windows.Forms.dll ]; then
  apt-get update
  apt-get install -y mono-devel libmono-system-windows-forms4.0-cil xvfb
fi

pids=()
if [ "$mode" = test ]; then
  state=$(mktemp -d)
  trap 'kill "${pids[@]}" 2>/dev/null || true; rm -rf "$state"' EXIT
else
  state=$root/.state
  trap 'kill "${pids[@]}" 2>/dev/null || true' EXIT
fi
export HOME=$state/home NETSH_STATE=$state/netsh MONO_REGISTRY_PATH=$state/registry PATH=$root/stubs:$PATH
mkdir -p "$HOME"

project=src/RalleRa.vbproj
[ "$mode" = test ] && project=tests/RalleRa.Tests.vbproj
dotnet build "$project" -c Release -o "$state/bin" -nologo -v q
gcc -shared -fPIC -o "$state/bin/libshell32.so" stubs/shell32.c
export LD_LIBRARY_PATH=$state/bin

port=$(python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')
python3 stubs/api.py "$port" &
pids+=($!)
sed -i "s#\(\"APILocationUrl\" value=\"\)[^\"]*#\1http://127.0.0.1:$port/#" "$state"/bin/*.config
until python3 -c "import urllib.request; urllib.request.urlopen('http://127.0.0.1:$port/version_dns.txt')" 2>/dev/null; do sleep 0.2; done

if [ -z "${DISPLAY:-}" ]; then
  rm -f "$state/display"
  Xvfb -displayfd 3 -screen 0 1280x1024x24 3>"$state/display" &
  pids+=($!)
  until [ -s "$state/display" ]; do sleep 0.2; done
  export DISPLAY=:$(cat "$state/display")
fi

if [ "$mode" = test ]; then
  packages=$(dotnet nuget locals global-packages --list | sed 's/^global-packages: //')
  mono "$packages/xunit.runner.console/2.9.3/tools/net48/xunit.console.exe" "$state/bin/RalleRa.Tests.dll" "$@"
else
  mono "$state/bin/RalleRa.exe"
fi
