#!/usr/bin/env bash
# Starts the program on Linux under Mono, with the stand-ins from stubs/: the update server on
# 127.0.0.1 (its address written into the program's .exe.config), the host's programs first on
# PATH, and MONO_IOMAP=all for the program's backslash paths. The stand-ins record what they are
# asked in $STANDIN_LOG.
set -e
here=$(cd "$(dirname "$0")" && pwd)
port=${UPDATE_PORT:-8765}
export STANDIN_LOG=${STANDIN_LOG:-/tmp/standins.log}

dotnet build "$here/src/AdwareRemovalToolbyDORMEVAN.vbproj" -nologo -v q
dotnet build "$here/stubs/UpdateServer/UpdateServer.vbproj" -nologo -v q

mono "$here/stubs/UpdateServer/bin/Debug/net48/UpdateServer.exe" "$port" "$here/stubs/UpdateServer/definitions.xml" &
server=$!
links=$(mktemp -d)
trap 'kill $server; rm -rf "$links"' EXIT

program="$here/src/bin/Debug/net48/AdwareRemovalToolbyDORMEVAN.exe"
sed -i "s#<value>http://.*/up_req</value>#<value>http://127.0.0.1:$port/up_req</value>#" "$program.config"

# The vendor's pages: Mono looks for a program named like the address along PATH.
mkdir -p "$links/http:/www.vendor.example"
for page in donate feedback Feedback Contactus; do
    ln -s "$here/stubs/bin/open-page" "$links/http:/www.vendor.example/$page"
done

# The browsers and the batch: Form1 starts them by a backslash path under the Program Files and
# temp folders, both empty here. Mono looks such a name up along PATH as written, then runs it with
# each \ turned into /.
for entry in 'Google/Chrome/Application/chrome.exe:browser' 'Mozilla Firefox/Firefox.exe:browser' 'delete.bat:run-batch'; do
    path=${entry%%:*}
    mkdir -p "$links/$(dirname "$path")"
    ln -s "$here/stubs/bin/${entry##*:}" "$links/$path"
    ln -s "$here/stubs/bin/${entry##*:}" "$links/\\${path//\//\\}"
done

# Mono lays the forms out by their font's size: a font of the size of Microsoft Sans Serif keeps
# the designer's layout.
cat > "$links/fonts.conf" <<'FONTS'
<?xml version="1.0"?>
<fontconfig>
  <include ignore_missing="yes">/etc/fonts/fonts.conf</include>
  <alias binding="same"><family>Microsoft Sans Serif</family><prefer><family>Nimbus Sans</family></prefer></alias>
</fontconfig>
FONTS

FONTCONFIG_FILE="$links/fonts.conf" MONO_IOMAP=all PATH="$here/stubs/bin:$links:$PATH" mono "$program"
