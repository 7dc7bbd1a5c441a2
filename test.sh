#!/usr/bin/env bash
# Installs what is needed, builds and starts the servers (start.sh), runs the tests and stops the servers.
set -eu
cd "$(dirname "$0")"
export DEBIAN_FRONTEND=noninteractive
apt-get update
apt-get install -y mono-fastcgi-server4 mono-devel nginx-light tzdata curl < /dev/null
# A time zone away from UTC, so that a UTC value in a local box, or the reverse, shows.
export TZ=Asia/Kolkata
mkdir -p obj
./start.sh > obj/start.log 2>&1 &
servers=$!
trap 'kill $servers; wait $servers || true' EXIT
for i in $(seq 90); do
  curl -sf -o /dev/null http://localhost:8080/frmTime.aspx &&
    curl -sf -o /dev/null http://localhost/VSM/gs0207-WebServices/TimeService/ServerTime.asmx && break
  sleep 2
done
dotnet test tests/TSWebClient.Tests.vbproj
