#!/usr/bin/env bash
# Starts the program from its folder, as built by `dotnet build Swex.slnx`, with its stand-ins:
# the weather feed stand-in on 127.0.0.1 (the program reaches it as its HTTP proxy) and, where
# there is no display, Xvfb with a system tray (trayer), so that the tray icon has a home.
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${WEATHER_FEED_PORT:-8642}

mono "$here/build/WeatherFeed/WeatherFeed.exe" "$port" "$here/stubs/WeatherFeed/stations.txt" &
pids=$!
if [ -z "${DISPLAY:-}" ]; then
    Xvfb :42 -screen 0 1280x800x24 &
    pids="$pids $!"
    export DISPLAY=:42
    sleep 1
    trayer --edge top --align right --widthtype request --height 24 &
    pids="$pids $!"
fi
trap 'kill $pids 2>/dev/null' EXIT

cd "$here/build/Swex"
http_proxy=http://127.0.0.1:$port MONO_IOMAP=all mono Swex.exe
