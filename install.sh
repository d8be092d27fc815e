#!/usr/bin/env bash
# Builds HLS and the solver stand-ins and lays out the install folder that the start page copies
# from at first start: <Program Files (x86)>\HLS\HLS 1.1, which is "/HLS/HLS 1.1" under Mono.
set -euo pipefail
cd "$(dirname "$0")"
dest="${1:-/HLS/HLS 1.1}"
dotnet build src/Hollosstab.vbproj -c Release -nologo -v q
dotnet build stubs/Solvers/Solvers.vbproj -c Release -nologo -v q -o stubs/Solvers/bin/out
mkdir -p "$dest"
cp install/* src/bin/Release/net48/* "$dest/"
for solver in EHS_Critical_Local_Buckling/EHS_ElasticBucklingHollowSectionMembers \
              EHS_Plastic_Load_Parameter/EHS_Plastic_Load_Parameter \
              RHS_Critical_Local_Buckling/RHS_Critical_Local_Buckling \
              RHS_Plastic_Load_Parameter/RHS_Plastic_Load_Parameter; do
  mkdir -p "$dest/$(dirname "$solver")"
  cp stubs/Solvers/bin/out/Solvers.exe "$dest/$solver.exe"
done
echo "installed in $dest"
