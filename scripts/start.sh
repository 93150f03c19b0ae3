#!/usr/bin/env bash
# The start command: installs what is needed, builds every part, starts the database side
# (scripts/db.sh) and the web host (scripts/web.sh), and prints the sites' entry pages.
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
bash "$top/scripts/install.sh"
dotnet build "$top/Enterprise.slnx" -v q -nologo
bash "$top/scripts/db.sh"
bash "$top/scripts/web.sh"
for page in solrazo/WebForm1.aspx world/newaccount.aspx world/updateaccount.aspx world/closeaccount.aspx \
            taldetra/WebForm1.aspx taldetra/trans.aspx vallavex/WebForm1.aspx; do
  echo "http://127.0.0.1:8080/$page"
done
