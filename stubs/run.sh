#!/bin/sh
# Puts the stand-ins of stubs/ in place and runs a command among them. With no command it builds
# the program and starts it with mono on $DISPLAY, in the working folder.
# The working folder is $JALDANEX_WORK, else work/ in the project. It keeps the stand-ins' state
# from run to run: registry/ (Mono's LocalMachine registry: the services), Firebird/ (the install
# folder), drivers/etc/services, data/ (the program's downloads) and www/ (what the download and
# release servers serve). Delete it to start afresh. Needs root (port 443, a mount namespace).
set -e
top=$(cd "$(dirname "$0")/.." && pwd)
work=${JALDANEX_WORK:-$top/work}
mkdir -p "$work/drivers/etc" "$work/www/Data" "$work/www/Release/German" "$work/registry"
work=$(cd "$work" && pwd)
[ -f "$work/drivers/etc/services" ] || cp /etc/services "$work/drivers/etc/services"

# The service manager and the setup programs.
dotnet build -nologo -v q "$top/stubs/ServiceProcess"
dotnet build -nologo -v q "$top/stubs/FirebirdSetup"

# What the download and release servers serve: the setups and default databases that the window
# names, and a placeholder help PDF.
for name in $(sed -n 's/.*_firebirdInstallFile = "\([^"]*\)".*/\1/p' "$top/src/frmAdminFirebird.vb" | sort -u); do
    cp "$top/stubs/FirebirdSetup/bin/Debug/net48/FirebirdSetup.exe" "$work/www/Data/$name"
done
for name in $(sed -n 's/.*_defaultDB = "\([^"]*\)".*/\1/p' "$top/src/frmAdminFirebird.vb" | sort -u); do
    : > "$work/www/Data/$name"
done
printf '%%PDF-1.4\n%% placeholder help\n' > "$work/www/Release/German/InstallationFirebird.pdf"

# HTTPS for both names: a CA made on the first run, trusted by Mono for this user (cert-sync keeps
# only the certificates that it is given, so every run shares it).
tls=${XDG_CONFIG_HOME:-$HOME/.config}/jaldanex-stand-in-tls
mkdir -p "$tls"
(cd "$tls"
if [ ! -f server.pem ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=stand-in CA" -keyout ca.key -out ca.crt 2>/dev/null
    openssl req -newkey rsa:2048 -nodes -subj "/CN=download.example" -keyout server.key -out server.csr 2>/dev/null
    printf 'subjectAltName=DNS:download.example,DNS:release.example\n' > san.cnf
    openssl x509 -req -in server.csr -CA ca.crt -CAkey ca.key -CAcreateserial -days 3650 -extfile san.cnf -out server.crt 2>/dev/null
    cat server.crt server.key > server.pem
fi
cert-sync --quiet --user ca.crt)
port=$(python3 -c 'import socket; s = socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])')
python3 -m http.server "$port" --bind 127.0.0.1 --directory "$work/www" >"$work/www.log" 2>&1 &
pids=$!
socat openssl-listen:443,cert="$tls/server.pem",verify=0,fork,reuseaddr,bind=127.0.0.1 tcp:127.0.0.1:"$port" 2>"$work/socat.log" &
pids="$pids $!"
trap 'kill $pids 2>/dev/null' EXIT
trap 'exit 1' INT TERM
grep -v '\.example' /etc/hosts > "$work/hosts"
echo '127.0.0.1 download.example release.example' >> "$work/hosts"

export PATH="$top/stubs/bin:$PATH"
export MONO_PATH="$top/stubs/ServiceProcess/bin/Debug/net48"
export MONO_REGISTRY_PATH="$work/registry"
export XDG_DATA_HOME="$work/data"
if [ $# -eq 0 ]; then
    dotnet build -nologo -v q "$top/src"
    set -- mono "$top/src/bin/Debug/net48/JaldaNex.exe"
    cd "$work"
fi
sleep 1
unshare --mount sh -c 'mount --bind "$0" /etc/hosts && exec "$@"' "$work/hosts" "$@"
