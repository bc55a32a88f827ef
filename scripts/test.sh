#!/usr/bin/env bash
# Builds and runs all tests against a MariaDB of their own (data in /tmp/etiuda-test-db-PORT, port
# ETIUDA_TEST_PORT or 3308, database ETIUDA_TEST_DB or firma_test), CUPS-PDF as the default printer, and Xvfb when DISPLAY is unset.
set -e
cd "$(dirname "$0")/.."
source scripts/services.sh
export ETIUDA_TEST_PORT=${ETIUDA_TEST_PORT:-3308} ETIUDA_TEST_DB=${ETIUDA_TEST_DB:-firma_test}
start_db "/tmp/etiuda-test-db-$ETIUDA_TEST_PORT" "$ETIUDA_TEST_PORT" "$ETIUDA_TEST_DB"
start_printer
start_display
export MONO_IOMAP=all LANG=pl_PL.UTF-8 DOTNET_CLI_UI_LANGUAGE=en
dotnet test tests/WindowsApplication1.Tests.vbproj "$@"
