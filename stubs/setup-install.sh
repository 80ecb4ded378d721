#!/bin/sh
# Stands in for what the Windows installer and Windows itself give the install folder ($1):
# - client, DalneNexStartup, DalneNexUpdate, FileUpdate run by name as "mono X.exe", so
#   GetProcessesByName finds them under those names;
# - the Windows programs the code starts by name (stubs/win) sit in the folder;
# - cygwin rsync at "bin\rsync " (Mono looks for that literal name, then runs "bin/rsync ");
# - names the code spells in several cases are one (Logs/logs, Update/update, jobs.txt/Jobs.txt);
# - the drive letter C: maps onto this machine: a link "C:" (made to / unless it exists).
w=$(cd "$(dirname "$0")" && pwd)/win
cd "$1" || exit 1
for p in client DalneNexStartup DalneNexUpdate FileUpdate; do
  printf '#!/bin/sh\nexec mono "$(dirname "$0")/%s.exe" "$@"\n' $p > $p && chmod +x $p
done
for s in "$w"/*; do [ "${s##*/}" = rsync ] || ln -sfn "$s" .; done
mkdir -p logs update etc bin var/run
ln -sfn logs Logs; ln -sfn update Update; ln -sfn Jobs.txt jobs.txt
ln -sfn "$w/rsync" "bin/rsync "; ln -sfn "bin/rsync " 'bin\rsync '; ln -sfn "rsync " bin/Rsync
[ -e C: ] || ln -s / C:
