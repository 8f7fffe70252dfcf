#!/usr/bin/env bash
# Stand-in for the host program that starts the grapher: it exports a model to the fixed file that
# graphout's ioRead reads (taken from graphout.ModelFile.vb; under Mono that whole Windows path is
# one file name in the current directory), then starts the grapher.
# Usage: bash stubs/graph.sh [model.lin]   (default: stubs/example.lin)
here=$(cd "$(dirname "$0")" && pwd)
src="$here/../WindowsApplication1"
export Username=${Username:-$(id -un)}
name=$(sed -n 's/.*"\(Desktop\\[^"]*\.lin\)".*/\1/p' "$src/graphout.ModelFile.vb" | head -n 1)
cp "${1:-$here/example.lin}" "C:\\Users\\$Username\\$name" || exit 1
exec mono "$src/bin/Debug/net48/WindowsApplication1.exe"
