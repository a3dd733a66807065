#!/bin/bash
# Builds ElleTo and starts it under Mono (under Xvfb where there is no display), in a run folder
# that holds what a Windows machine would have:
# - C:\Stock\ (PublicVar_C.AppPath): Mono takes the program's backslash paths as plain file names,
#   so they all lie in the run folder (no MONO_IOMAP: Mono 6.8 maps it for opening files only, not
#   for File.Exists or folders);
# - the time zone "Eastern Standard Time" (Ini_TimeZoneAndClock): TZDIR with that name for New York;
# - the registry key HKCU\Control Panel\Desktop\WindowMetrics that Ini_DPI_C opens, and the
#   script control registered as CheckTSC64 looks for it (stubs/MSScriptControl is the control);
# - Setting\ServerIPSettings.txt pointing at the ASM server on 127.0.0.1, unless it is there;
# - ElleTo.exe.config's applicationSettings pointing My.Settings' sites at the stand-ins;
# - explorer.exe, which the program starts with a link to open it in the web browser: a script on
#   PATH that hands the link to the desktop's browser (xdg-open);
# - the updater's path with "/" (C:/Stock/ATMUpdater/ATMUpdater.exe), by which Mono starts it.
set -euo pipefail
cd "$(dirname "$0")"
Root=$PWD
Run=${ELLETO_RUN:-$Root/run}
dotnet build ElleTo/src/ElleTo.vbproj -nologo -v q
# My.Settings' sites point at the stand-ins: stubs/BrokerSites on 8400 (the broker and news sites, each
# under its real host's name) and the update site on the account server's file share.
python3 - ElleTo/src/MySettings.vb ElleTo/src/bin/Debug/net48/ElleTo.exe.config <<'PY'
import re, sys
Src, Config = sys.argv[1:]
Sites = re.findall(r'DefaultSettingValueAttribute\("https://([^"]+)"\)>\s*Public Property (\w+)', open(Src).read())
Text = open(Config).read()
# A config written by an earlier start gets the sites added since.
Rows = "".join(f'<setting name="{Name}" serializeAs="String"><value>'
               + ("http://127.0.0.1:188/ShareFiles" if Name == "UpdateSite" else f"http://127.0.0.1:8400/{Host}")
               + '</value></setting>' for Host, Name in Sites if f'"{Name}"' not in Text)
if "<applicationSettings>" not in Text:
    Group = ('<configSections><sectionGroup name="applicationSettings" type="System.Configuration.ApplicationSettingsGroup, System">'
             '<section name="ElleTo.My.MySettings" type="System.Configuration.ClientSettingsSection, System" /></sectionGroup></configSections>')
    Text = Text.replace("<configuration>", "<configuration>" + Group + "<applicationSettings><ElleTo.My.MySettings>"
                        + "</ElleTo.My.MySettings></applicationSettings>", 1)
open(Config, "w").write(Text.replace("<ElleTo.My.MySettings>", "<ElleTo.My.MySettings>" + Rows, 1))
PY
Key="$Run/registry/LocalMachine/software/classes/msscriptcontrol.scriptcontrol"
mkdir -p "$Run/zoneinfo" "$Key" "$Run/bin" "$HOME/.mono/registry/CurrentUser/control panel/desktop/windowmetrics"
ln -sfn /usr/share/zoneinfo/* "$Run/zoneinfo/"
ln -sfn /usr/share/zoneinfo/America/New_York "$Run/zoneinfo/Eastern Standard Time"
printf '<values>\n<value name=""\ntype="string">Tablacus Script Control 64</value>\n</values>\n' > "$Key/values.xml"
IPFile="$Run/C:\\Stock\\AtomTraderData\\Setting\\ServerIPSettings.txt"
[ -e "$IPFile" ] || printf '\n127.0.0.1\n' > "$IPFile"
printf '#!/bin/sh\nexec xdg-open "$@"\n' > "$Run/bin/explorer.exe" && chmod +x "$Run/bin/explorer.exe"
# Mono starts a program only by a path of "/" (it turns each "\" of the name into "/"): the updater that
# the update unzips as C:\Stock\ATMUpdater\ATMUpdater.exe is linked from C:/Stock/ATMUpdater/.
mkdir -p "$Run/C:/Stock/ATMUpdater" && ln -sfn '../../../C:\Stock\ATMUpdater\ATMUpdater.exe' "$Run/C:/Stock/ATMUpdater/ATMUpdater.exe"
cd "$Run"
export TZDIR=$Run/zoneinfo MONO_REGISTRY_PATH=$Run/registry PATH=$Run/bin:$PATH
Exe=$Root/ElleTo/src/bin/Debug/net48/ElleTo.exe
if [ -n "${DISPLAY:-}" ]; then exec mono "$Exe" "$@"; else exec xvfb-run -a mono "$Exe" "$@"; fi
