#!/bin/bash
# Starts the SQL Server stand-in and the i-Bank server stand-in, then the program, under Mono.
# The stand-ins' databases live in ./data; they stop when the program exits.
set -e
cd "$(dirname "$0")"
export MONO_IOMAP=all
export FONTCONFIG_FILE="$PWD/fonts.conf"
dotnet build SmartIBankSQLClientSocket.sln -nologo -v q
mkdir -p data
mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe --data data > data/SqlServer.log 2>&1 &
SQLSERVER=$!
until grep -q "listening" data/SqlServer.log; do kill -0 $SQLSERVER || exit 1; sleep 0.2; done
mono stubs/IBankServer/bin/Debug/net48/IBankServer.exe > data/IBankServer.log 2>&1 &
IBANKSERVER=$!
trap 'kill $SQLSERVER $IBANKSERVER 2>/dev/null' EXIT
until grep -q "listening" data/IBankServer.log; do kill -0 $IBANKSERVER || exit 1; sleep 0.2; done
cd src/bin/Debug/net48
mono SmartIBankSQLClientSocket.exe
