#!/bin/bash
# Starts the site: builds it, starts MariaDB and updates the database, then serves src/ with
# mono-fastcgi-server4 behind nginx on 127.0.0.1:$PORTA.
set -e
cd "$(dirname "$0")"
PORTA=${PORTA:-8080}
if ! command -v fastcgi-mono-server4 >/dev/null || ! command -v nginx >/dev/null; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q mono-complete mono-fastcgi-server4 nginx-light
fi
bash db.sh
dotnet build stubs/AtualizarBanco
mono stubs/AtualizarBanco/bin/Debug/net48/AtualizarBanco.exe
export PATH="$PWD/stubs:$PATH" MONO_IOMAP=all
fastcgi-mono-server4 /applications=/:"$PWD/src" /socket=tcp:127.0.0.1:$((PORTA + 1)) >/tmp/escola-fastcgi.log 2>&1 &
cat > /tmp/escola-nginx.conf <<EOT
pid /tmp/escola-nginx.pid;
events {}
http {
    server {
        listen 127.0.0.1:$PORTA;
        location / {
            include /etc/nginx/fastcgi_params;
            fastcgi_param SCRIPT_FILENAME $PWD/src\$fastcgi_script_name;
            fastcgi_param PATH_INFO "";
            fastcgi_pass 127.0.0.1:$((PORTA + 1));
        }
    }
}
EOT
nginx -c /tmp/escola-nginx.conf
echo "http://127.0.0.1:$PORTA/Alunos.aspx"
