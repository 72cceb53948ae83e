#!/bin/sh
# Builds the installer and starts it with the stand-ins of stubs/: the four setup files are laid into
# a scratch working folder (the installer deletes them there when it closes) and appdata points at a
# scratch folder that holds the Minecraft 1.8 stand-in. Both folders are printed.
set -e
top=$(cd "$(dirname "$0")" && pwd)
dotnet build "$top/src/DorlaNia.vbproj" -v q -nologo
scratch=$(mktemp -d)
mkdir "$scratch/work"
cp -p "$top"/stubs/*.exe "$top"/stubs/apc.jar "$top"/stubs/apc.json "$scratch/work"
cp -rp "$top/stubs/appdata" "$scratch"
echo "working folder: $scratch/work; appdata: $scratch/appdata"
cd "$scratch/work"
appdata="$scratch/appdata" MONO_IOMAP=all exec mono "$top/src/bin/Debug/net48/DorlaNia.exe"
