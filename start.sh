#!/usr/bin/env bash
# Builds the program and the blog-site stand-in, serves the sample list of blog IDs on this
# machine and opens the window in a fresh working folder; the stand-in ends when the window closes.
set -e
top=$(cd "$(dirname "$0")" && pwd)
port=${PORT:-8931}
dotnet build "$top/src" -nologo -v q
dotnet build "$top/stubs/BlogSite" -nologo -v q
mono "$top/stubs/BlogSite/bin/Debug/net48/BlogSite.exe" "$top/stubs/BlogSite/sample-ids.txt" "$port" &
trap 'kill $!' EXIT
# Mono maps the program's C:\k8h7nka6h\… to C:/k8h7nka6h/… under the working folder.
cd "$(mktemp -d)"
mkdir -p C:/k8h7nka6h
http_proxy=http://127.0.0.1:$port MONO_IOMAP=all mono "$top/src/bin/Debug/net48/WindowsApplication2010413.exe"
