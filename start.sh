#!/usr/bin/env bash
# Builds TrackMyRun.mobi and starts it under Mono: the Pocket PC screen, or the Smartphone one with
# WINCE_PLATFORM=Smartphone. The GPS replays stubs/track.csv unless GPS_TRACK names another track.
set -e
here=$(cd "$(dirname "$0")" && pwd)
dotnet build "$here/src/TrackMyRunmobi.vbproj" -nologo -v q
export GPS_TRACK="${GPS_TRACK-$here/stubs/track.csv}"
export MONO_IOMAP=all
# The device registry: a writable copy of the seed in stubs/registry, kept between runs.
if [ -z "$MONO_REGISTRY_PATH" ]; then
  export MONO_REGISTRY_PATH="${XDG_CONFIG_HOME:-$HOME/.config}/TrackMyRun.mobi.registry"
  [ -d "$MONO_REGISTRY_PATH" ] || { mkdir -p "$(dirname "$MONO_REGISTRY_PATH")"; cp -r "$here/stubs/registry" "$MONO_REGISTRY_PATH"; }
fi
exec mono "$here/src/bin/Debug/net48/TrackMyRunmobi.exe"
