#!/usr/bin/env bash
# ./run.sh test   builds everything and runs the tests, against a new database in the SQL Server
#                 stand-in and under Xvfb, and stops both after.
# ./run.sh start  builds, starts the stand-in on data/DBTurbo5.db unless one already listens on
#                 1433, and runs the program on this DISPLAY, or under Xvfb where there is none.
set -e
cd "$(dirname "$0")"
listening() { (exec 3<>/dev/tcp/127.0.0.1/1433) 2>/dev/null; }
stand_in() {
    dotnet build -v q -nologo stubs/SqlServer
    dotnet stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll db/DBTurbo5.sql "$1" &
    for _ in $(seq 100); do listening && return; sleep 0.2; done
    echo "the SQL Server stand-in did not start" >&2; exit 1
}
case "$1" in
test)
    if listening; then echo "port 1433 is taken: stop the program's stand-in first" >&2; exit 1; fi
    rm -f /tmp/copypaste-test.db
    stand_in /tmp/copypaste-test.db
    trap 'kill $!' EXIT
    xvfb-run -a -s "-screen 0 1280x1024x24" dotnet test tests ;;
start)
    dotnet build -v q -nologo src
    mkdir -p data
    listening || stand_in data/DBTurbo5.db
    if [ -n "$DISPLAY" ]; then mono src/bin/Debug/net48/copypaste.exe; else xvfb-run -a -s "-screen 0 1280x1024x24" mono src/bin/Debug/net48/copypaste.exe; fi ;;
*)
    echo "usage: ./run.sh test | start" >&2; exit 2 ;;
esac
