#!/bin/sh
# Serves the site on http://127.0.0.1:8080/WebForm1.aspx until stopped; build it first.
cd "$(dirname "$0")"
fastcgi-mono-server4 /applications=/:src /socket=tcp:127.0.0.1:9000 &
exec nginx -p "$PWD" -c nginx.conf -g 'daemon off;'
