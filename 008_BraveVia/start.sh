#!/bin/bash
# Starts 008_BraveVia as a product would: MultiDoc 12.0.0.1 asking for a manual search (search=2),
# with MultiDoc's option "updates from a shared folder" on. It first starts the update site
# stand-in (stubs/UpdateServer) and fills the shared folder .run/008/MAJ with one update,
# Update_MultiDoc_12_0_0_5_x64.exe (a copy of the stubs/Setup stand-in, which records in a .log
# beside it that it ran). The option lives in MultiDoc's registry key, which Mono keeps in files.
set -e
root="$(cd "$(dirname "$0")/.." && pwd)"
bash "$root/stubs/UpdateServer/start.sh"
run="$root/.run/008"; maj="$run/MAJ"; inst="$run/MultiDoc"
mkdir -p "$maj" "$inst"
[ -f "$root/stubs/Setup/bin/Release/SQLEXPRADV_x64_FRA.exe" ] || dotnet build "$root/stubs/Setup/Setup.vbproj" -c Release -nologo -v q >/dev/null
cp "$root/stubs/Setup/bin/Release/SQLEXPRADV_x64_FRA.exe" "$maj/Update_MultiDoc_12_0_0_5_x64.exe"
reg="$HOME/.mono/registry/CurrentUser/software/privilix-bat/multidoc12/options/maj_dossier_commun"
mkdir -p "$reg"
cat >"$reg/values.xml" <<EOF
<values>
<value name="ActiverMAJDossierCommun" type="string">True</value>
<value name="DossierMAJDossierCommun" type="string">$maj</value>
</values>
EOF
cd "$inst"
MONO_IOMAP=all exec mono "$root/008_BraveVia/src/bin/Release/BraveVia.exe" "DossierInstallation=$inst" Version=12.0.0.1 logiciel=multidoc Base=12.0.0.1 search=2
