#!/bin/bash
# Starts Gopher Browser against the local gopher site in stubs/site, which Debian's gophernicus
# serves on 127.0.0.1:7070 (through socat). Arguments go on to the browser, e.g. a gopher URL.
# Needs the Debian packages that README.md names. Uses the display in $DISPLAY.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
out="$root/src/bin/Debug/net48"

dotnet build "$root/src/GopherBrowser.vbproj" -nologo -v q
dotnet build "$root/stubs/SetHandler/SetHandler.vbproj" -nologo -v q
cp "$root/stubs/SetHandler/bin/Debug/net48/SetHandler.exe" "$out/"

# gophernicus will not run as root; a root start serves a copy of the site as nobody.
site="$root/stubs/site"; as=""
if [ "$(id -u)" = 0 ]; then
  site="$(mktemp -d)"; cp -r "$root/stubs/site/." "$site"; chmod -R a+rX "$site"; as=",su=nobody"
fi
socat TCP-LISTEN:7070,reuseaddr,fork,bind=127.0.0.1 \
  EXEC:"/usr/sbin/gophernicus -h localhost -p 7070 -r $site -nf"$as &
server=$!
trap 'kill $server; [ -z "$as" ] || rm -rf "$site"' EXIT
for i in $(seq 50); do (echo > /dev/tcp/127.0.0.1/7070) 2> /dev/null && break; sleep 0.1; done

# Settings that point at the local site, written only where none are stored yet.
key="$HOME/.mono/registry/CurrentUser/software/telsanor/gopherbrowser"
if [ ! -f "$key/values.xml" ]; then
  mkdir -p "$key"
  cat > "$key/values.xml" <<XML
<values>
<value name="FirstRun" type="string">no</value>
<value name="HomePage" type="string">gopher://localhost:7070/</value>
<value name="SearchPage" type="string">gopher://localhost:7070/7/cgi-bin/search?</value>
</values>
XML
fi

# The program keeps its downloads in %TEMP%\~gopher; a path without dots keeps file
# extensions recognisable.
export TEMP="/tmp/gopherbrowser-$(id -u)"
mkdir -p "$TEMP"
export PATH="$root/stubs/bin:$PATH"
# HKEY_CLASSES_ROOT, where the gopher: handler is registered, is kept beside the user's own store.
export MONO_REGISTRY_PATH="$HOME/.mono/registry"
cd "$out"
mono GopherBrowser.exe "$@"
