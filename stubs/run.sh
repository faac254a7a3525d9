#!/bin/bash
# Starts the stand-ins the program talks to (MariaDB, the web and SQL Server stand-ins) unless
# they already run, then the program itself. Build first: see README.
cd "$(dirname "$0")/.."
sh stubs/mariadb/start.sh
pgrep -f "WebServer.exe 8089" >/dev/null || mono stubs/WebServer/bin/Debug/net48/WebServer.exe 8089 tests/data/web >/dev/null &
pgrep -f "SqlServer.exe 14330" >/dev/null || mono stubs/SqlServer/bin/Debug/net48/SqlServer.exe 14330 sa Passw0rd "$HOME/sqlserver.db" >/dev/null &
cd src/bin/Debug/net48 && MONO_IOMAP=all exec mono Free.exe
