#!/usr/bin/env bash
# Starts Temperatura2 against the stand-in NXT brick (stubs/): builds, makes the serial line,
# starts the brick on one end and the program on the other, in the working folder trabajo/.
set -eu
cd "$(dirname "$0")"
dotnet build -v q -nologo src/Temperatura2.vbproj
dotnet build -v q -nologo stubs/LadrilloNXT/LadrilloNXT.vbproj
exec stubs/linea_serie.sh bash -c '
    mono stubs/LadrilloNXT/bin/Debug/net48/LadrilloNXT.exe "$NXT_BRICK" stubs/ladrillo.ini &
    mkdir -p trabajo/c:/DatosNXT
    echo "Puerto para Form1: $NXT_PC"
    cd trabajo && MONO_IOMAP=all mono ../src/bin/Debug/net48/Temperatura2.exe
    kill $!'
