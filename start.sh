#!/usr/bin/env bash
# Starts MixnMatch under Mono with the chat client's stand-in (stubs/). The chat window is the
# file DAPI_CHAT (default chat.txt here), made with a first line when missing; the program keeps
# its files in the current folder.
set -e
root="$(cd "$(dirname "$0")" && pwd)"
dotnet build "$root/src" -nologo -v q
export DAPI_CHAT="${DAPI_CHAT:-$PWD/chat.txt}"
[ -f "$DAPI_CHAT" ] || echo "Chat window opened" > "$DAPI_CHAT"
export MONO_IOMAP=all
program="$root/src/bin/Debug/net48/MixnMatch.exe"
if [ -n "$DISPLAY" ]; then exec mono "$program"; else exec xvfb-run -a mono "$program"; fi
