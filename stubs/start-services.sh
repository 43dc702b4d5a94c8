#!/bin/sh
# Starts the stand-in services of stubs/ (the tax agency's e-file web services and the postal
# address API, site stubs/etie) on http://127.0.0.1:8731/, in the background, and waits until they
# answer. The site is copied to $STUBS_RUN/site (default /tmp/taxreturn-stubs/site) and its host is
# built there with mcs; the pid goes to $STUBS_RUN/services.pid, the log to $STUBS_RUN/services.log,
# the agency's records to $ETIE_DATA (default $STUBS_RUN/etie-data). Stop with stop-services.sh.
set -e
STUBS=$(cd "$(dirname "$0")" && pwd)
RUN=${STUBS_RUN:-/tmp/taxreturn-stubs}
PORT=8731
URL=http://127.0.0.1:$PORT/etieservices/etieservices.asmx
mkdir -p "$RUN"
if [ -f "$RUN/services.pid" ] && kill -0 "$(cat "$RUN/services.pid")" 2>/dev/null; then
  echo "stand-in services already running (pid $(cat "$RUN/services.pid"))"
  exit 0
fi
rm -rf "$RUN/site"
cp -r "$STUBS/etie" "$RUN/site"
mkdir -p "$RUN/site/bin"
mcs -nologo -target:exe -out:"$RUN/site/bin/EtieHost.exe" -r:System.Web "$STUBS/host/Host.cs"
mcs -nologo -target:library -out:"$RUN/site/bin/EtieStandIn.dll" -r:System.Web -r:System.Web.Services -r:System.Xml \
  "$STUBS/host/EtieServices.cs" "$STUBS/host/AddressVerify.cs"
ETIE_DATA=${ETIE_DATA:-$RUN/etie-data} nohup mono "$RUN/site/bin/EtieHost.exe" "$RUN/site" $PORT \
  > "$RUN/services.log" 2>&1 < /dev/null &
echo $! > "$RUN/services.pid"
# "Serving" is logged once the port is ours; then the first request warms ASP.NET up.
tries=0
until grep -qs Serving "$RUN/services.log" && curl -sf -o /dev/null "$URL?wsdl"; do
  tries=$((tries + 1))
  if [ $tries -gt 120 ] || ! kill -0 "$(cat "$RUN/services.pid")" 2>/dev/null; then
    echo "stand-in services did not start; see $RUN/services.log" >&2
    kill "$(cat "$RUN/services.pid")" 2>/dev/null || true
    rm -f "$RUN/services.pid"
    exit 1
  fi
  sleep 1
done
echo "stand-in services on http://127.0.0.1:$PORT/ (pid $(cat "$RUN/services.pid"))"
