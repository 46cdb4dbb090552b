#!/bin/bash
# Runs the tests as CI does: the pty shim for serial links, MONO_IOMAP for the code's backslash
# paths, and a fresh settings folder for each run.
cd "$(dirname "$0")/.." || exit 1
dotnet build PrinoLia.slnx -v q || exit 1
gcc -shared -fPIC -o tests/bin/ptyshim.so stubs/ptyshim.c -ldl || exit 1
export LD_PRELOAD=$PWD/tests/bin/ptyshim.so MONO_IOMAP=all XDG_DATA_HOME=$(mktemp -d)
export PATH=$PWD/stubs/hosts:$PATH
# No sound card here: a null ALSA device, or Mono's SoundPlayer (My.Computer.Audio.Play) hangs.
printf 'pcm.!default { type null }\n' > tests/bin/asound.conf && export ALSA_CONFIG_PATH=$PWD/tests/bin/asound.conf
dotnet test PrinoLia.slnx --no-build "$@"
