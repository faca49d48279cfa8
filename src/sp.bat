#!/bin/sh
# sp.bat <port> <file>: copies the file, byte for byte, to the port (a device such as
# /dev/ttyS0, or any path). The installation's script that the cash drawer runs.
cat "$2" > "$1"
