#!/bin/sh
# Stops the stand-in services that start-services.sh started (the pid in $STUBS_RUN/services.pid).
RUN=${STUBS_RUN:-/tmp/taxreturn-stubs}
[ -f "$RUN/services.pid" ] || exit 0
pid=$(cat "$RUN/services.pid")
kill "$pid" 2>/dev/null
for i in 1 2 3 4 5 6 7 8 9 10; do
  kill -0 "$pid" 2>/dev/null || break
  sleep 1
done
kill -9 "$pid" 2>/dev/null
rm -f "$RUN/services.pid"
exit 0
