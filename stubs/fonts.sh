#!/bin/sh
# Windows' font table (HKLM\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts: family name -> font
# file), from which the video editor lists its subtitle fonts, is empty in Mono's registry. This
# fills one with this machine's font families (fontconfig) in a new temp folder, whose name it
# prints: Mono reads its machine registry from the folder named by MONO_REGISTRY_PATH.
Registry=$(mktemp -d) && Fonts="$Registry/LocalMachine/software/microsoft/windows nt/currentversion/fonts" && mkdir -p "$Fonts"
{ echo '<values>'; fc-list : family | cut -d, -f1 | sort -u | while IFS= read -r F; do fc-match -f '<value name="%{family[0]|xmlescape}" type="string">%{file|xmlescape}</value>\n' "$F"; done; echo '</values>'; } > "$Fonts/values.xml"
echo "$Registry"
