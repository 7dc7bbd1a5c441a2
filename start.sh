#!/usr/bin/env bash
# Builds the client and the time service's stand-in, then serves both through nginx in the
# foreground until stopped: the client at http://localhost:8080/frmTime.aspx.
set -eu
cd "$(dirname "$0")"
dotnet build src/TSWebClient.vbproj
dotnet build stubs/TimeServiceStub.vbproj
mkdir -p obj
trap 'kill $(jobs -p) 2>/dev/null; wait' EXIT
trap 'exit 143' INT TERM
fastcgi-mono-server4 /applications=/:src /socket=tcp:127.0.0.1:9001 &
fastcgi-mono-server4 /applications=/VSM/gs0207-WebServices:stubs /socket=tcp:127.0.0.1:9002 &
nginx -p "$PWD/" -c nginx.conf &
wait
