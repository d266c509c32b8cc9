#!/usr/bin/env bash
# Starts jalraTix with what it needs here: the SQL Server stand-in on 127.0.0.1 (port
# JALRATIX_SQL_PORT, else 1433), a screen (Xvfb and openbox when DISPLAY is unset), and the
# settings key HKLM\Software\POS Inc. (under MONO_REGISTRY_PATH when set).
set -euo pipefail
cd "$(dirname "$0")"
PORT="${JALRATIX_SQL_PORT:-1433}"
if ! command -v mono >/dev/null || ! command -v Xvfb >/dev/null || ! command -v openbox >/dev/null; then
  apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq mono-devel xvfb openbox >/dev/null
fi
dotnet build -nologo -v q stubs/SqlServer -c Release
dotnet build -nologo -v q src/jalraTix.vbproj

# The settings key, only when it is missing: the values checkClientOrServer's first run writes,
# except serverIP, which points at the stand-in on this machine.
KEY="${MONO_REGISTRY_PATH:-/etc/mono/registry}/LocalMachine/software/pos inc."
if [ ! -e "$KEY/values.xml" ]; then
  mkdir -p "$KEY"
  {
    echo "<values>"
    while IFS='=' read -r name value; do
      echo "<value name=\"$name\" type=\"string\">$value</value>"
    done <<VALUES
cashDrawer=Main Till
display=1
exe_path=wilplda.dll
interval=300
isHoliday=0
isHolidayBy=1
isMobile=0
isSQL=1
isStep1=1
isStep2=1
isStep3=1
isStep4=1
iSync=0
lastOrder=$(LC_ALL=C date '+%d %b, %Y')
local_date=$(LC_ALL=C date '+%-m/%-d/%Y %H:%M:%S')
onlineID=5000
printer1=
printer2=
printer3=
printerA=
printerB=
printerC=
printerD=
printerE=
reIns=0
report=54321
serverIP=127.0.0.1,$PORT
storeID=0
tillFloat=0
tIp=203.0.113.10
VALUES
    echo "</values>"
  } > "$KEY/values.xml"
fi

mkdir -p data
if ! (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null; then
  dotnet stubs/SqlServer/bin/Release/net10.0/SqlServer.dll $PORT data/jalraTix.db src/Database/schema.sql > data/sqlserver.log 2>&1 &
  for i in $(seq 1 50); do (exec 3<>/dev/tcp/127.0.0.1/$PORT) 2>/dev/null && break; sleep 0.2; done
fi
if [ -z "${DISPLAY:-}" ]; then
  Xvfb :99 -screen 0 1366x768x24 >/dev/null 2>&1 &
  export DISPLAY=:99
  sleep 1
  openbox >/dev/null 2>&1 &
fi
export MONO_IOMAP=all
exec mono src/bin/Debug/net48/jalraTix.exe
