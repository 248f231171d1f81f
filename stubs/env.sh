# Stands in for the Windows environment the program reads (through WScript.Shell and Mono):
# source it (". stubs/env.sh") before running the program, its tests or the stubs/ scripts.
# HOMEDRIVE is a folder standing for drive C: (default $HOME/.kasir); the Windows folders below
# it are made. MONO_IOMAP=all lets Mono take "\" in paths; stubs/ comes first on PATH (cmd.exe).
# DISPLAY defaults to :99 (or $KASIR_DISPLAY; stubs/start then starts Xvfb there). Sourcing twice is safe.
KASIR_STUBS=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
KASIR_ROOT=$(dirname "$KASIR_STUBS")
case "${HOMEDRIVE:-}" in /*) ;; *) HOMEDRIVE=${HOME:-/root}/.kasir ;; esac
export KASIR_STUBS KASIR_ROOT HOMEDRIVE
export SystemDrive=$HOMEDRIVE SystemRoot=$HOMEDRIVE/Windows windir=$HOMEDRIVE/Windows
export USERNAME=${USERNAME:-${USER:-$(id -un)}} COMPUTERNAME=${COMPUTERNAME:-$(uname -n)}
export HOMEPATH=/Users/$USERNAME USERPROFILE=$HOMEDRIVE/Users/$USERNAME PUBLIC=$HOMEDRIVE/Users/Public
export APPDATA=$USERPROFILE/AppData/Roaming LOCALAPPDATA=$USERPROFILE/AppData/Local
export TEMP=$USERPROFILE/AppData/Local/Temp TMP=$USERPROFILE/AppData/Local/Temp
export ProgramData=$HOMEDRIVE/ProgramData ProgramFiles=$HOMEDRIVE/ProgramFiles ALLUSERSPROFILE=$HOMEDRIVE/ProgramData
export ComSpec=$KASIR_STUBS/cmd.exe PATHEXT=.COM\;.EXE\;.BAT\;.CMD
export MONO_IOMAP=all
# The Windows fonts the forms name get fonts of their widths (stubs/fonts.conf).
export FONTCONFIG_FILE=$KASIR_STUBS/fonts.conf
# The shop's Windows is Indonesian: Mono takes the culture (id-ID, currency Rp) from LANG.
export LANG=id_ID.UTF-8
# mysql/mysqldump asked for -hlocalhost (the program's default server) use the stand-in's socket
export MYSQL_UNIX_PORT=$HOMEDRIVE/MasterDb/mysqld-jp.sock
case ":$PATH:" in *":$KASIR_STUBS:"*) ;; *) export PATH=$KASIR_STUBS:$PATH ;; esac
if [ -z "${DISPLAY:-}" ]; then export DISPLAY=${KASIR_DISPLAY:-:99} KASIR_XVFB=1; fi
mkdir -p "$SystemRoot" "$TEMP" "$APPDATA" "$PUBLIC" "$ProgramData" "$ProgramFiles"
