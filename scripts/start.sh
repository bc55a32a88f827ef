#!/usr/bin/env bash
# Starts the program as its users run it: MariaDB on 127.0.0.1:3307 (database firma0), CUPS-PDF as
# the default printer, an X display; then builds and runs it. Arguments go to the program (awaria).
set -e
cd "$(dirname "$0")/.."
source scripts/services.sh
start_db "${ETIUDA_DB_DIR:-$HOME/.local/share/etiuda/mariadb}" 3307 firma0
start_printer
start_display
dotnet build src/WindowsApplication1.vbproj -o build -v q -nologo -clp:NoSummary
# Kopia bazy runs mysqldump.exe beside the program, as the Windows install ships it.
ln -sf "$(command -v mysqldump)" build/mysqldump.exe
cd build
MONO_IOMAP=all LANG=pl_PL.UTF-8 exec mono WindowsApplication1.exe "$@"
