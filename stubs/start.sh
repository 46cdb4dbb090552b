#!/bin/bash
# Starts PrinoLia on this machine with its stand-ins: the device stand-ins (StandIns.exe), COM
# port names linked to them by socat, the pty shim, the host-program stand-ins on PATH, and the
# program's settings pointed at the loopback stand-ins. On a desktop, add nothing; here, run it
# under Xvfb: xvfb-run -a bash stubs/start.sh
cd "$(dirname "$0")/.." || exit 1
ROOT=$PWD
BIN=$ROOT/src/bin/Debug/net48
[ -f "$BIN/PrinoLia.exe" ] || dotnet build PrinoLia.slnx -v q || exit 1
gcc -shared -fPIC -o "$BIN/ptyshim.so" stubs/ptyshim.c -ldl || exit 1
cd "$BIN" || exit 1

mono StandIns.exe &
PIDS=$!
# COM port names the program opens from its working folder (Mono opens a relative name there).
link() { while :; do socat pty,link=$1,raw,echo=0,waitslave,pty-interval=0.05 "$2" 2>/dev/null || sleep 1; done & PIDS="$PIDS $!"; }
link COM5 tcp:127.0.0.1:7777     # mount
link COM6 tcp:127.0.0.3:7777     # AGF dome controller
link COM7 tcp:127.0.0.3:7778     # AGF dome controller debug output
link COM8 tcp:127.0.0.1:7801     # AGF focuser box
link COM9 tcp:127.0.0.1:7802     # MoonLite-style focuser
# COM port 2 bridge: another program talks on COM12, PrinoLia listens on COM2.
# DSR switch box: COM10 carries only modem lines (set through PTYSHIM_LINES).
socat pty,link=COM2,raw,echo=0 pty,link=COM12,raw,echo=0 & PIDS="$PIDS $!"
socat pty,link=COM10,raw,echo=0 pty,link=COM20,raw,echo=0 & PIDS="$PIDS $!"
trap 'for p in $PIDS; do kill -STOP $p; pkill -P $p; kill -KILL $p; done 2>/dev/null' EXIT
sleep 2

# Settings (Mono keeps them in this file): device addresses always point at the stand-ins.
CFG=~/.local/share/PrinoLia/PrinoLia.exe_Url_$(printf 'file://%s' "$BIN/PrinoLia.exe" | sha1sum | cut -c1-40)/user.config
mkdir -p "$(dirname "$CFG")"
[ -f "$CFG" ] || cat > "$CFG" <<'XML'
<?xml version="1.0" encoding="utf-8"?>
<configuration>
  <configSections>
    <sectionGroup name="userSettings" type="System.Configuration.UserSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089">
      <section name="PrinoLia.My.MySettings" type="System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089" requirePermission="false" />
    </sectionGroup>
  </configSections>
  <userSettings><PrinoLia.My.MySettings>
  <setting name="ComPort" serializeAs="String"><value>Network</value></setting>
  <setting name="ComPortAGF" serializeAs="String"><value>COM6</value></setting>
  <setting name="ComPortAGFdebug" serializeAs="String"><value>COM7</value></setting>
  <setting name="ComPortFocusAGF" serializeAs="String"><value>COM8</value></setting>
  <setting name="ComPortFocusML" serializeAs="String"><value>COM9</value></setting>
  <setting name="ComPortAGFdsr" serializeAs="String"><value>COM10</value></setting>
  </PrinoLia.My.MySettings></userSettings>
</configuration>
XML
set_setting() {
  perl -0pi -e "s{\s*<setting name=\"$1\" serializeAs=\"String\">\s*<value>[^<]*</value>\s*</setting>}{}; s{</PrinoLia.My.MySettings>}{  <setting name=\"$1\" serializeAs=\"String\"><value>$2</value></setting>\n  </PrinoLia.My.MySettings>}" "$CFG"
}
set_setting APipAddress 127.0.0.1
set_setting APipPort 7777
set_setting DomeIP 127.0.0.2
set_setting AGFipAddress 127.0.0.3
set_setting XportIP 127.0.0.1
set_setting XportPort 30704

PATH=$ROOT/stubs/hosts:$PATH ALSA_CONFIG_PATH=$ROOT/stubs/asound.conf MONO_IOMAP=all LD_PRELOAD=$BIN/ptyshim.so PTYSHIM_LINES=$BIN/COM10.lines mono PrinoLia.exe
