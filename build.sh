#!/usr/bin/env bash
# Builds both programs, the stand-ins in stubs/ and lays out the working folder run/:
# MidiUtil.exe, MUmain.exe (+ .config), AxStubs.dll, libmustub.so and the helper stand-ins.
set -euo pipefail
cd "$(dirname "$0")"
out="$PWD/run"
mkdir -p "$out"
build() { dotnet build "$1" -c Release -o "$out" -nologo -v q -p:UseAppHost=false; }
build 001_MidiUtil/src/MidiUtil.vbproj
build 002_MU2015/src/MU2015.vbproj
for p in stubs/helpers/*/*.vbproj; do build "$p"; done
cp "$out/Compose.exe" "$out/ComposeX.exe"
[ -f "$out/Compose.exe.config" ] && cp "$out/Compose.exe.config" "$out/ComposeX.exe.config"
gcc -shared -fPIC -O2 -o "$out/libmustub.so" stubs/native/mustub.c
chmod +x "$out"/*.exe
