# Sourced by start.sh and test.sh: builds the SQL Server stand-in, starts it in the background on the
# database file $1 (made from the SQL files named after it when it is new), waits until it listens at
# the port of src/App.config's ConString, and stops it when the calling script ends.
dotnet build stubs -v q -nologo
dotnet stubs/bin/Debug/net10.0/SqlServerStandIn.dll src/App.config "$@" &
standin=$!
trap 'kill $standin' EXIT
port=$(grep -o 'Data Source=127.0.0.1,[0-9]*' src/App.config | cut -d, -f2)
until (: > /dev/tcp/127.0.0.1/$port) 2>/dev/null; do kill -0 $standin; sleep 0.2; done
