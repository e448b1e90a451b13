#!/bin/sh
# Builds Tikz-Baum and starts it under Mono from its build output folder. On the first start it
# writes sets.JuB there, naming the MiKTeX stand-in stubs/miktex.
set -e
cd "$(dirname "$0")"
dotnet build src -nologo -v q
out=src/bin/Debug/net48
[ -f $out/sets.JuB ] || printf '%s' "$PWD/stubs/miktex" > $out/sets.JuB
cd $out
MONO_IOMAP=all exec mono TikzBaum.exe
