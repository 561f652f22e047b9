#!/usr/bin/env bash
# Installs what the site and its tests need (Debian packages, npm), then builds App.dll and the sign-in stand-in.
set -euo pipefail
cd "$(dirname "$0")/.."
pkgs="mono-runtime mono-fastcgi-server4 libmono-system-web4.0-cil libmono-system-web-extensions4.0-cil ca-certificates-mono nginx-light postgresql curl"
if ! dpkg -s $pkgs >/dev/null 2>&1; then
    apt-get update -qq
    DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $pkgs >/dev/null
fi
[ -d node_modules/jquery ] && [ -d node_modules/jquery-ui ] || npm install --no-audit --no-fund --silent
mkdir -p src/jqueryui/js src/jqueryui/css/cupertino
cp node_modules/jquery/jquery.js src/jqueryui/js/jquery-1.9.1.js
# the npm build of jQuery UI opens with a CommonJS require of jQuery: the page has jQuery as a global instead
tail -n +2 node_modules/jquery-ui/jquery-ui.js > src/jqueryui/jquery-ui-1.10.0.custom.min.js
cp node_modules/jquery-ui/themes/cupertino/jquery-ui.min.css src/jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css
cp -r node_modules/jquery-ui/themes/cupertino/images src/jqueryui/css/cupertino/
dotnet build src/App.vbproj -nologo -v q
dotnet build stubs/LoginStub.vbproj -nologo -v q
