#!/usr/bin/env bash
# A plain stand-in for the installed browser, which these machines don't have: it is not the browser.
# Makes the folder installed/ beside this script, holding sogouexplorer.exe, a script that starts a
# process named SogouExplorer (a copy of sleep) that runs until it is ended, and waits for it. The
# script doesn't exec it, since Mono names a process that it started itself by its whole path,
# and FrmStart.isrun looks for the bare name. It also records that folder as the
# default value of HKEY_LOCAL_MACHINE\SOFTWARE\SogouExplorer in Mono's registry, kept in
# stubs/registry: point MONO_REGISTRY_PATH at that folder.
set -e
here=$(cd "$(dirname "$0")" && pwd)
folder=$here/installed
mkdir -p "$folder"
cp "$(command -v sleep)" "$folder/SogouExplorer"
printf '#!/bin/sh\nexec >/dev/null 2>&1\n"$(dirname "$0")/SogouExplorer" infinity &\nwait\n' > "$folder/sogouexplorer.exe"
chmod +x "$folder/sogouexplorer.exe"
key=$here/../registry/LocalMachine/software/sogouexplorer
mkdir -p "$key"
printf '<values>\n<value name="" type="string">%s</value>\n</values>\n' "$folder" > "$key/values.xml"
