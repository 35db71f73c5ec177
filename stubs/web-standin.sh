#!/bin/bash
# Starts the web stand-in (stubs/WebStandIn), the HTTP proxy that stands in for the web sites and vendor
# servers, for the programs to use as http_proxy=http://127.0.0.1:$PORT. Makes the sample media with
# ffmpeg if missing, builds the stand-in if its exe is missing or older than its source, starts it in
# the background unless something listens on $PORT, waits until it answers and prints the watch links.
# Settings: PORT (8765), MEDIA (stubs/media), APPID (1060), APPUSERS (empty), APPDEBUG (False), LOG.
# The stand-in's arguments, in order: PORT MEDIA APPID APPUSERS APPDEBUG.
set -e
here=$(cd "$(dirname "$0")" && pwd)
PORT=${PORT:-8765}
MEDIA=${MEDIA:-$here/media}
mkdir -p "$MEDIA"
mk() { # title size seconds frequency colour
  [ -s "$MEDIA/$1.flv" ] || ffmpeg -v error -y -f lavfi -i "color=c=$5:s=$2:r=2:d=$3" -f lavfi -i "sine=f=$4:d=$3" \
    -c:v flv -q:v 31 -c:a libmp3lame -ar 22050 -b:a 32k "$MEDIA/$1.flv"
}
mk "Morning Piano Tone" 320x240 20 440 navy
mk "Evening Violin Tone" 1280x720 20 660 maroon
mk "Ocean Drum Loop" 320x240 20 110 teal
mk "Long Night Drone" 160x120 300 220 black
mk "Café Bell Chime" 160x120 20 880 olive
exe=$here/WebStandIn/bin/Debug/net48/WebStandIn.exe
[ "$exe" -nt "$here/WebStandIn/Program.vb" ] || dotnet build -nologo -v q "$here/WebStandIn" >&2
up() { curl -s -o /dev/null --max-time 5 "http://127.0.0.1:$PORT/"; }
if ! up; then
  nohup mono "$exe" "$PORT" "$MEDIA" "${APPID:-1060}" "${APPUSERS:-}" "${APPDEBUG:-False}" >"${LOG:-/tmp/web-standin-$PORT.log}" 2>&1 &
  for i in $(seq 60); do up && break; sleep 0.5; done
  up || { echo "web stand-in did not start on port $PORT" >&2; exit 1; }
fi
echo "web stand-in: http_proxy=http://127.0.0.1:$PORT"
curl -s -x "http://127.0.0.1:$PORT" "http://video.google.com/videosearch?q=site:youtube.com&num=100&start=1&output=rss" |
  awk -F'[<>"&]' '/<media:title>/ {t = $3} /<media:player/ {print $3 "  " t}'
