#!/bin/bash
# Runs a command with Mono set up for the stand-in's pseudo-terminal ports: a copy of Mono's config
# that skips the modem-line ioctls a pty lacks, and MONO_IOMAP=all for the program's "\" paths.
cfg=/tmp/aqua-mono.config
sed '/<dllmap dll="MonoPosixHelper"/i <dllmap dll="MonoPosixHelper"><dllentry dll="libc.so.6" name="set_signal" target="abs"/></dllmap>' /etc/mono/config > "$cfg"
export MONO_CONFIG="$cfg" MONO_IOMAP=all
exec "$@"
