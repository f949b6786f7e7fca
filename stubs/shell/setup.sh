#!/usr/bin/env bash
# Sets up the stand-ins for the Windows shell pieces TenderManClient calls (run as root, once per
# machine; re-running resets the values):
#  - the default browser: Mono's file registry gets the http association that GetDefBrouser reads,
#      HKCU\Software\Microsoft\Windows\Shell\Associations\UrlAssociations\http\UserChoice ProgId
#      HKCR\<ProgId>\shell\open\command (default) = "<this folder>/browser" "%1"
#  - explorer.exe: links ./explorer.exe onto PATH as explorer.exe and Explorer.exe (/usr/local/bin)
#  - shell32.dll ShellExecuteA: builds ./shell32.c into /usr/local/lib/libshell32.so (needs gcc),
#      which Mono's DllImport finds by the name libshell32.so
#  - the Word add-in "Котировка" that MOfficeFunction.StartWORD uses:
#      HKLM\SOFTWARE\Котировка Path = $TENDERMAN_KOTIROVKA_DIR (default /tmp/tenderman-kotirovka),
#        the folder where External.dat is written (created here)
#      HKCU\SOFTWARE\Microsoft\Office\Word\Addins\Котировка LoadBehavior = 0
# Mono keeps the registry as folders, one per key with its name in lower case, each holding a
# values.xml; CurrentUser lives in ~/.mono/registry, LocalMachine and ClassesRoot in
# /etc/mono/registry. The stand-ins log to $TENDERMAN_SHELL_LOG (default /tmp/tenderman-shell.log).
set -euo pipefail
here="$(cd "$(dirname "$0")" && pwd)"
user_reg="$HOME/.mono/registry/CurrentUser"
machine_reg="/etc/mono/registry"
kotirovka="${TENDERMAN_KOTIROVKA_DIR:-/tmp/tenderman-kotirovka}"

# regval <key folder> <value name> <string|int> <data>: the key's values.xml with that one value
regval() {
  local data=${4//&/\&amp;}; data=${data//</\&lt;}; data=${data//>/\&gt;}; data=${data//\"/\&quot;}
  mkdir -p "$1"
  printf '<values>\n<value name="%s"\ntype="%s">%s</value>\n</values>\n' "$2" "$3" "$data" > "$1/values.xml"
}

progid=TenderManStubBrowser
regval "$user_reg/software/microsoft/windows/shell/associations/urlassociations/http/userchoice" ProgId string "$progid"
regval "$machine_reg/ClassesRoot/${progid,,}/shell/open/command" "" string "\"$here/browser\" \"%1\""
mkdir -p "$kotirovka"
regval "$machine_reg/LocalMachine/software/котировка" Path string "$kotirovka"
regval "$user_reg/software/microsoft/office/word/addins/котировка" LoadBehavior int 0

chmod +x "$here/browser" "$here/explorer.exe"
ln -sfn "$here/explorer.exe" /usr/local/bin/explorer.exe
ln -sfn "$here/explorer.exe" /usr/local/bin/Explorer.exe

command -v gcc >/dev/null || { echo "setup.sh: gcc is needed to build libshell32.so" >&2; exit 1; }
gcc -shared -fPIC -O2 -o /usr/local/lib/libshell32.so "$here/shell32.c"
ldconfig
