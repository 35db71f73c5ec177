#!/bin/sh
# Stand-in for the converter ZenvitorConvert.dll that VideoConvert runs beside the exe with
# ffmpeg's arguments: it hands on to Debian's ffmpeg. The arguments carry the program's Windows
# paths (MONO_IOMAP maps file calls, not a process's arguments), so backslashes become slashes.
# VideoConvert reads a failure from a line that starts with "Could" or "Unknown", so a failed run
# ends with such a line.
for a; do shift; set -- "$@" "$(printf '%s' "$a" | tr '\\' /)"; done
ffmpeg -nostdin "$@" && exit 0
status=$?
echo "Could not convert: ffmpeg exited with $status" >&2
exit $status
