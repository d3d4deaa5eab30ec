#!/usr/bin/env bash
# Builds the suite, starts the stand-ins (stubs/services.sh) and runs one part of it.
#   bash start.sh zalvitia   ZALVITIA, from run/ZALVITIA/Bin (C:\ZALVITIA\... names resolve under run/)
#   bash start.sh install    the Installer, from run/setup, which holds the package ZALVITIA_<version>.zip
#   bash start.sh test       the tests (xunit, under Xvfb)
# Without a DISPLAY the programs run under xvfb-run. Run as root (services.sh edits /etc/hosts).
set -euo pipefail
ROOT="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit LANG=ja_JP.UTF-8 DOTNET_CLI_UI_LANGUAGE=en   # the code formats and parses dates as on Japanese Windows
bash "$ROOT/stubs/services.sh"
dotnet build "$ROOT/ZALVITIA.sln" -nologo -v q -clp:NoSummary

# layout DIR: DIR/ZALVITIA/Bin holds the programs; DIR/C: is DIR, and the drive-letter names that
# Mono takes literally (File.Exists) are links to the same files.
layout() {
  local d="$1" bin="$1/ZALVITIA/Bin"
  mkdir -p "$bin" "$d/ZALVITIA/DBM"
  cp -r "$ROOT"/002_ZALVITIA/src/bin/Debug/* "$ROOT"/003_ONPUPD/src/bin/Debug/ONPUPD.exe \
    "$ROOT"/stubs/webkit/bin/Debug/net48/mono-webkit.dll "$ROOT"/stubs/onpuni/bin/Debug/ONPUNI.exe "$bin"/ 2>/dev/null || true
  ln -sfn Bin "$d/ZALVITIA/BIN"   # SYS_BIN_PATH is SYS_SYS_PATH & "\BIN"
  ln -sfn . "$d/C:"
  touch "$bin/ZALVITIA.ini"   # Mono's File.Exists takes a dangling link for a file
  ln -sfn ZALVITIA/Bin/ZALVITIA.ini "$d/C:\\ZALVITIA\\Bin\\ZALVITIA.ini"
  ln -sfn ZALVITIA/Bin "$d/C:\\ZALVITIA\\Bin"
  ln -sfn ZALVITIA/DBM "$d/C:\\ZALVITIA\\DBM"
  ln -sfn . "$d/C:\\"   # a drive root such as C:\ (Directory.Exists of frm47)
}

gui() { if [ -n "${DISPLAY:-}" ]; then "$@"; else xvfb-run -a -s "-screen 0 1920x1080x24" "$@"; fi; }

case "${1:-zalvitia}" in
  zalvitia)
    layout "$ROOT/run"
    cd "$ROOT/run" && gui mono ZALVITIA/Bin/ZALVITIA.exe ;;
  install)
    layout "$ROOT/run/package"
    mkdir -p "$ROOT/run/setup" "$HOME/Desktop"   # the desktop folder Windows always has (shortcut)
    ver="$(monodis --assembly "$ROOT/run/package/ZALVITIA/Bin/ZALVITIA.exe" | awk '/Version:/ {print $2}')"
    rm -f "$ROOT"/run/setup/ZALVITIA*.zip
    (cd "$ROOT/run/package/ZALVITIA" && zip -qr "$ROOT/run/setup/ZALVITIA_$ver.zip" Bin)
    cp "$ROOT"/001_Install/src/bin/Debug/Install.exe "$ROOT/run/setup/"
    cd "$ROOT/run/setup" && gui mono Install.exe ;;
  test)
    layout "$ROOT/tests/bin/Debug"
    cd "$ROOT" && gui dotnet test tests/Tests.vbproj --no-build ;;
  *) sed -n 2,7p "$0"; exit 2 ;;
esac
