#!/bin/sh
# Builds PPNID, lays out its folder in run/ as on Windows (muscle.exe and PhyML.exe from stubs/,
# database\ and result\) and starts it there under Mono.
set -e
cd "$(dirname "$0")"
. ./prepare.sh
dotnet build src/PPNID.vbproj -c Release
mkdir -p run/result
cp stubs/muscle.exe stubs/PhyML.exe run/
# Window8 checks for PhyML.exe but starts phyml.exe, and file names here are case-sensitive.
ln -sf PhyML.exe run/phyml.exe
ln -sfn ../database run/database
cd run
mono ../src/bin/Release/net48/PPNID.exe
