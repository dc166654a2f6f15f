#!/bin/bash
# Builds the stand-ins in stubs/, the library, its tests and the example, and points the library at
# the stand-ins. Sourced by test.sh and example.sh.
set -e
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
mkdir -p "$ROOT/stubs/bin"
gcc -shared -fPIC -o "$ROOT/stubs/bin/libCatalogReaderDll.so" "$ROOT/stubs/catalogreader/catalogreader.c"
gcc -shared -fPIC -DREADER64 -o "$ROOT/stubs/bin/libCatalogReaderDll64.so" "$ROOT/stubs/catalogreader/catalogreader.c"
gcc -shared -fPIC -o "$ROOT/stubs/bin/libuser32.so" "$ROOT/stubs/user32/user32.c" -lX11
dotnet build "$ROOT/tests" -nologo -v q
dotnet build "$ROOT/example" -nologo -v q

# The code builds paths with backslashes.
export MONO_IOMAP=all
export LD_LIBRARY_PATH="$ROOT/stubs/bin${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}"
export PATH="$ROOT/stubs:$PATH"
export MONO_HELP_VIEWER="$ROOT/stubs/helpviewer"
export CATALOG_DIR="$ROOT/stubs/catalogs"
# The forms are laid out for Microsoft Sans Serif.
export FONTCONFIG_FILE="$ROOT/stubs/fonts.conf"
