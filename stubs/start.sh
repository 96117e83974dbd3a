#!/bin/bash
# Starts the stand-ins on 127.0.0.1 in the background, or stops them (--stop):
#   SQL Server stand-in (port 1433; --fresh: a new database from Main/BD), the TeltaVik web
#   service stand-in (port 8085, accounts from $RUN/accounts.xml), and Debian's aiosmtpd (port 25,
#   mail into $RUN/mailbox). xdg-open is stubs/xdg-open: put stubs/ first on PATH.
cd "$(dirname "$0")"
RUN=${TELTAVIK_RUN:-/tmp/teltavik-stubs}; mkdir -p $RUN
stop() { for f in $RUN/*.pid; do [ -f "$f" ] && kill "$(cat "$f")" 2>/dev/null; rm -f "$f"; done; }
[ "${1:-}" = "--stop" ] && { stop; exit 0; }
stop
for p in SqlServer/SqlServerStub WebService/WebService; do
    [ -f $(dirname $p)/bin/Debug/net48/$(basename $p).exe ] || dotnet build $(dirname $p) -nologo -v q >/dev/null || exit 1
done
mono SqlServer/bin/Debug/net48/SqlServerStub.exe $([ "${1:-}" = "--fresh" ] && echo --fresh) > $RUN/sqlserver.log 2>&1 &
echo $! > $RUN/sqlserver.pid
[ -f $RUN/accounts.xml ] && [ "${1:-}" != "--fresh" ] || cp WebService/accounts.xml $RUN/accounts.xml
mono WebService/bin/Debug/net48/WebService.exe 8085 $RUN/accounts.xml > $RUN/webservice.log 2>&1 &
echo $! > $RUN/webservice.pid
/usr/bin/python3 -m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox $RUN/mailbox > $RUN/smtp.log 2>&1 &
echo $! > $RUN/smtp.pid
for port in 1433 8085 25; do
    for i in $(seq 100); do (echo > /dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 0.2; done
done
echo "stand-ins started (logs and pids in $RUN)"
