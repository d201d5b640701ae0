#!/usr/bin/env bash
# Builds the site and serves it on 127.0.0.1:$PORT (8080 when not set) with fastcgi-mono-server4 behind nginx.
set -e
cd "$(dirname "$0")"
PORT=${PORT:-8080}
FASTCGI_PORT=${FASTCGI_PORT:-$((PORT + 1))}
dotnet build src/App.vbproj
run=$(mktemp -d)
chmod 755 "$run" # nginx's workers write request bodies there
sed -e "s|@PORT@|$PORT|; s|@FASTCGI_PORT@|$FASTCGI_PORT|; s|@SITE@|$PWD/site|; s|@RUN@|$run|g" nginx.conf > "$run/nginx.conf"
fastcgi-mono-server4 /applications=/:"$PWD/site/" /socket=tcp:127.0.0.1:"$FASTCGI_PORT" &
trap 'kill $!' EXIT
echo "Speciality Wise Doctors: http://127.0.0.1:$PORT/EMR/EMRSpecialityWiseDoctors.aspx"
nginx -e "$run/nginx-error.log" -c "$run/nginx.conf"
