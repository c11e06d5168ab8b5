#!/bin/sh
# Debian's Mono 6.8 finds xdg-open for Process.Start(url) but never starts it: it only starts a
# program named like the address itself (http:/host:port/path), looked up in the folders of PATH.
# For each address the given .config names (ending in a file name), this makes such a program, in
# a new temp folder whose name it prints, that hands the address to xdg-open (the browser stand-in).
Folder=$(mktemp -d)
for Address in $(sed -n 's|.*<value>\(http://.*[^/]\)</value>.*|\1|p' "$1"); do
  mkdir -p "$Folder/${Address%/*}" && printf '#!/bin/sh\nexec xdg-open "%s"\n' "$Address" >"$Folder/$Address" && chmod +x "$Folder/$Address"
done
echo "$Folder"
