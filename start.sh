#!/bin/bash
# Starts a part, after ./build.sh, with the current folder as its working folder:
#   ./start.sh wincdr   the counter's tool (needs a display: DISPLAY)
#   ./start.sh web      the shop at http://127.0.0.1:8080/WebCDR/mainform.aspx
# Start both in the same folder: they share its c:\... files and the database. The database is made
# from the schema (Debian's sqlite3) when it is missing, the serial files from their seed.
here=$(cd "$(dirname "$0")" && pwd)
site="$here/002_WebCDR/src"
seed="$here/004_wincdr/src/流水号表.xml"
[ -e 'c:\dbCDR1.04.mdb' ] || sqlite3 'c:\dbCDR1.04.mdb' < "$here/004_wincdr/src/dbCDR.sql"
[ -e /流水号表.xml ] || cp "$seed" /流水号表.xml
case "$1" in
wincdr)
    exec mono "$here/004_wincdr/src/bin/Debug/net48/wincdr.exe" ;;
web)
    [ -e "$site/流水号表.xml" ] || cp "$seed" "$site/流水号表.xml"
    mkdir -p "$site/upload"
    run=$(mktemp -d)
    cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/error.log;
events {}
http {
    access_log off;
    client_body_temp_path $run;
    fastcgi_temp_path $run;
    client_max_body_size 700m;
    server {
        listen 127.0.0.1:8080;
        location /WebCDR/ {
            fastcgi_pass 127.0.0.1:9000;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME $site\$fastcgi_script_name;
        }
    }
}
CONF
    fastcgi-mono-server4 --applications=/WebCDR:"$site" --socket=tcp:127.0.0.1:9000 &
    trap "kill $! 2>/dev/null; rm -rf $run" EXIT
    nginx -c "$run/nginx.conf" -g 'daemon off;' ;;
*)
    echo "usage: $0 wincdr|web" >&2; exit 2 ;;
esac
