#!/usr/bin/env bash
# Builds the site and starts what it needs on 127.0.0.1: PostgreSQL (the database and its schema
# made when missing), fastcgi-mono-server4 and nginx. Prints the page's URL.
# PORT (8080) is nginx's port, FCGI_PORT (9000) the FastCGI server's.
set -euo pipefail
top=$(cd "$(dirname "$0")/.." && pwd)
port=${PORT:-8080}
fcgi=${FCGI_PORT:-9000}
run=$top/.run
mkdir -p "$run"
cd "$top"

dotnet build src/App.vbproj -nologo -v q

# jQuery and jQuery UI from the npm registry, where the page links them.
npm ci --no-audit --no-fund --silent
mkdir -p src/js src/jqueryui/js src/jqueryui/css/cupertino
cp node_modules/jquery/jquery.min.js src/js/
cp node_modules/jquery-ui-dist/jquery-ui.min.js src/jqueryui/js/
cp node_modules/jquery-ui-themes/themes/cupertino/jquery-ui.css src/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
cp -r node_modules/jquery-ui-themes/themes/cupertino/images src/jqueryui/css/cupertino/

# PostgreSQL: Debian's cluster, started as its own user; the role, database and schema
# that web.config's connection string names.
read -r pgver pgcluster pgport pgstatus _ < <(pg_lsclusters -h | head -n 1)
if [ "$pgstatus" != online ]; then
  pg_ctlcluster "$pgver" "$pgcluster" start
  echo "$pgver $pgcluster" > "$run/postgresql.started"
fi
su postgres -c "psql -p $pgport -tAc \"SELECT 1 FROM pg_roles WHERE rolname = 'patientlinking'\"" | grep -q 1 ||
  su postgres -c "psql -p $pgport -qc \"CREATE ROLE patientlinking LOGIN PASSWORD 'patientlinking'\""
su postgres -c "psql -p $pgport -tAc \"SELECT 1 FROM pg_database WHERE datname = 'patientlinking'\"" | grep -q 1 ||
  su postgres -c "createdb -p $pgport -O patientlinking patientlinking"
PGPASSWORD=patientlinking PGOPTIONS=--client-min-messages=warning psql -h 127.0.0.1 -p "$pgport" -U patientlinking -d patientlinking -q -v ON_ERROR_STOP=1 -f src/App_Data/schema.sql

# The page runs in Mono's FastCGI server; nginx passes every request to it.
nohup fastcgi-mono-server4 --applications=/:"$top/src" --socket=tcp:127.0.0.1:"$fcgi" > "$run/fastcgi.log" 2>&1 &
echo $! > "$run/fastcgi.pid"
cat > "$run/nginx.conf" <<CONF
pid $run/nginx.pid;
error_log $run/nginx-error.log;
events {}
http {
    access_log off;
    server {
        listen 127.0.0.1:$port;
        root $top/src;
        location / {
            fastcgi_pass 127.0.0.1:$fcgi;
            include /etc/nginx/fastcgi_params;
            fastcgi_param PATH_INFO "";
            fastcgi_param SCRIPT_FILENAME \$document_root\$fastcgi_script_name;
        }
    }
}
CONF
nginx -p "$run" -c "$run/nginx.conf"

url=http://127.0.0.1:$port/MRD/PatientLinking.aspx
for _ in $(seq 60); do
  curl -fs -o /dev/null "$url" && { echo "$url"; exit 0; }
  sleep 1
done
echo "The page did not answer at $url: see $run/fastcgi.log" >&2
exit 1
