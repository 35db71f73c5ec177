#!/bin/sh
# Stand-in for the maker's updater hand-over, copied beside the exe as YouTubeToMP3.exe: accepting an
# update starts YouTubeToMP3.exe with the argument ZenvitorUpdate.exe where InstalledDotNet finds no
# .NET 2.0-3.5 setup key (as under Mono). It only reports that it was started and with which arguments,
# on its output and in YouTubeToMP3.exe.log beside it.
echo "updater stand-in started: $0 $*" | tee -a "$(dirname "$0")/YouTubeToMP3.exe.log"
