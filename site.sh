#!/usr/bin/env bash
# Builds the site and serves it on http://127.0.0.1:8080/ with the SMTP server of its mail (see README.md).
# "bash site.sh" serves until stopped; "bash site.sh test" runs the tests against it, then stops it.
set -e
cd "$(dirname "$0")"
dotnet build src/App.vbproj -nologo -v q
mkdir -p run
trap 'kill $(jobs -p) 2>/dev/null' EXIT
/usr/bin/python3 -u -m aiosmtpd -n -l 127.0.0.1:2525 > run/mail.log 2>&1 &
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:9000 > run/fastcgi.log 2>&1 &
cat > run/nginx.conf <<CONF
daemon off; pid $PWD/run/nginx.pid; error_log $PWD/run/nginx.log;
events {}
http { access_log off; server { listen 127.0.0.1:8080; root $PWD/src; location / {
    include /etc/nginx/fastcgi_params;
    fastcgi_param PATH_INFO "";
    fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
    fastcgi_pass 127.0.0.1:9000;
} } }
CONF
nginx -c "$PWD/run/nginx.conf" &
for i in $(seq 120); do curl -sf -o /dev/null http://127.0.0.1:8080/CydeTec/default.aspx && break; sleep 1; done
echo "Serving http://127.0.0.1:8080/profile.aspx; sign in as jane@example.com with Jane#2024"
export MAIL_LOG="$PWD/run/mail.log"
if [ "$1" = test ]; then dotnet test tests; else wait; fi
