#!/usr/bin/env bash
# Sets everything up, serves both sites, runs the VB tests under tests/ against them, then stops all.
. "$(dirname "$0")/setup.sh"
trap stop_all EXIT
setup && start_site entry && start_site manager || exit 1
export WEBFORM_DB="Data Source=127.0.0.1,14330;Initial Catalog=WebFormASP4;User ID=webform;Password=WebForm_dev1;"
dotnet test "$ROOT/tests/Tests.vbproj" -nologo
