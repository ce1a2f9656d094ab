#!/bin/bash
# Builds the program and runs its tests under Xvfb, with a throwaway HOME, temp folder and registry so that
# the user's own settings, bookmarks and gopher: handler are never touched.
set -e
cd "$(dirname "$0")/.."
dotnet build src/GopherBrowser.vbproj -nologo -v q
dotnet build tests/GopherBrowser.Tests -nologo -v q
# The program recognises an extensionless download only where its temp path holds no dot.
scratch="$(mktemp -d /tmp/gopherbrowser-tests-XXXXXX)"
trap 'rm -rf "$scratch"' EXIT
mkdir -p "$scratch/home"
TMPDIR="$scratch" HOME="$scratch/home" MONO_REGISTRY_PATH="$scratch/registry" DOTNET_CLI_HOME="$scratch" \
  timeout ${TEST_TIMEOUT:-1200} xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests/GopherBrowser.Tests --no-build -nologo "$@"
