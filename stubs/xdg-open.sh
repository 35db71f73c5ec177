#!/bin/sh
# Stand-in for the desktop's opener (browser, mail program, file manager), copied beside the exe as
# xdg-open: OpenWeb and OpenFolder hand it an address, a mailto: link or a folder. It only reports
# what it was asked to open, on its output and in xdg-open.log beside it; the program's folder
# paths carry backslashes, reported as slashes.
echo "opener stand-in asked to open: $(printf '%s' "$*" | tr '\\' /)" | tee -a "$(dirname "$0")/xdg-open.log"
