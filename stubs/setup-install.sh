#!/bin/sh
# Stands in for what the Windows installer and Windows itself give the install folder ($1):
# - client, DalneNexStartup, DalneNexUpdate, FileUpdate run by name, through a link to mono named
#   as the program (.mono/X), so GetProcessesByName finds them, and the service host run through
#   .mono/DalneNexScheduler, under those names (Mono names a process after its executable);
# - the Windows programs the code starts by name (stubs/win) sit in the folder;
# - cygwin rsync at "bin\rsync " (Mono looks for that literal name, then runs "bin/rsync ");
# - names the code spells in several cases are one (Logs/logs, Update/update, jobs.txt/Jobs.txt);
# - the drive letter C: maps onto this machine: a link "C:" (made to / unless it exists);
# - the installer's Uninstall entry (DisplayName, DisplayVersion = the built version), which About
#   shows and DalneNexUpdate updates, through the regedit stand-in into Mono's registry.
w=$(cd "$(dirname "$0")" && pwd)/win
cd "$1" || exit 1
mkdir -p .mono; m=$(readlink -f "$(command -v mono)")
for p in client DalneNexStartup DalneNexUpdate FileUpdate DalneNexScheduler; do
  ln -f "$m" .mono/$p 2>/dev/null || cp "$m" .mono/$p
  [ $p = DalneNexScheduler ] && continue
  printf '#!/bin/sh\nexec "$(dirname "$0")/.mono/%s" "$(dirname "$0")/%s.exe" "$@"\n' $p $p > $p && chmod +x $p
done
for s in "$w"/*; do [ "${s##*/}" = rsync ] || ln -sfn "$s" .; done
mkdir -p logs update etc bin var/run
ln -sfn logs Logs; ln -sfn update Update; ln -sfn Jobs.txt jobs.txt
ln -sfn "$w/rsync" "bin/rsync "; ln -sfn "bin/rsync " 'bin\rsync '; ln -sfn "rsync " bin/Rsync
[ -e C: ] || ln -s / C:
v=$(monodis --assembly PritaVik.exe | sed -n 's/^Version: *//p')
printf '[HKEY_LOCAL_MACHINE\\SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\Uninstall\\{E41972DB-BAE9-4490-BF2D-96C54FFFBFD8}_is1]\n"DisplayName"="PritaVik version %s"\n"DisplayVersion"="%s"\n' "$v" "$v" > .uninstall.reg
./regedit /S .uninstall.reg; rm -f .uninstall.reg
