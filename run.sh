#!/bin/sh
# cytology2 under Mono and Xvfb.
#   ./run.sh test          installs what is missing, builds, runs the tests
#   ./run.sh start [URL]   builds and starts the program, with an optional start URL
set -e
cd "$(dirname "$0")"
top=$(pwd)

need="mono-complete xvfb xauth xdotool evilwm gcc openssl python3-aiosmtpd python3-pyftpdlib fonts-ipafont-gothic"
missing=$(for p in $need; do dpkg -s $p >/dev/null 2>&1 || echo $p; done)
if [ -n "$missing" ]; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $missing
fi

dotnet build -nologo -v q tests/Tests.vbproj
dotnet build -nologo -v q stubs/mono-webkit/mono-webkit.vbproj
dotnet build -nologo -v q stubs/update-server/update-server.vbproj
packages=$(dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
export CYTOLOGY2_VBC="$packages/microsoft.net.compilers.toolset/4.14.0/tasks/net472/vbc.exe"
for dir in src/bin/Debug/net48 tests/bin/Debug/net48; do
    gcc -shared -fPIC -O2 -o $dir/liburlmon.so stubs/urlmon.c
    cp stubs/mono-webkit/bin/Debug/net48/mono-webkit*.dll stubs/vck.exe $dir/
done

[ "$1" = test ] && export HOME=$(mktemp -d)
# the update server's certificate for updates.example, made once for each home folder and trusted by
# Mono for this user only
certs=$HOME/.config/cytology2-update-server
if [ ! -f $certs/updates.pfx ]; then
    mkdir -p $certs
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=updates.example -addext subjectAltName=DNS:updates.example \
        -addext basicConstraints=critical,CA:FALSE -keyout $certs/updates.key -out $certs/updates.pem 2>/dev/null
    openssl pkcs12 -export -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1 -passout pass: \
        -inkey $certs/updates.key -in $certs/updates.pem -out $certs/updates.pfx
    cert-sync --user $certs/updates.pem >/dev/null
fi

# the update server's stand-in, reached as the HTTP proxy; loopback addresses go direct
state=$(mktemp -d)
echo 2.0.0.0 > $state/latest
mono stubs/update-server/bin/Debug/net48/update-server.exe $state/port $state/latest $certs/updates.pfx &
server=$!
trap 'kill $server 2>/dev/null' EXIT
while [ ! -s $state/port ]; do sleep 0.1; done
export http_proxy=http://127.0.0.1:$(cat $state/port) no_proxy=127.0.0.1,localhost CYTOLOGY2_LATEST=$state/latest

export MONO_IOMAP=all MONO_BROWSER_ENGINE=webkit PATH="$top/stubs:$PATH"

# a real SMTP server (mail kept in a maildir) and FTP server (user/pass) on free loopback ports
port() { /usr/bin/python3 -c 'import socket; s=socket.socket(); s.bind(("127.0.0.1", 0)); print(s.getsockname()[1])'; }
export CYTOLOGY2_SMTP=127.0.0.1:$(port) CYTOLOGY2_MAILDIR=$state/mail CYTOLOGY2_FTP=127.0.0.1:$(port) CYTOLOGY2_FTPDIR=$state/ftp
mkdir -p $CYTOLOGY2_FTPDIR
/usr/bin/python3 -m aiosmtpd -n -l $CYTOLOGY2_SMTP -c aiosmtpd.handlers.Mailbox $CYTOLOGY2_MAILDIR &
smtp=$!
/usr/bin/python3 -m pyftpdlib -i 127.0.0.1 -p ${CYTOLOGY2_FTP#*:} -w -d $CYTOLOGY2_FTPDIR -u user -P pass >/dev/null 2>&1 &
ftp=$!
trap 'kill $server $smtp $ftp 2>/dev/null' EXIT
sleep 1
# Windows always has a desktop folder; a fresh home folder here has none
dirs=${XDG_CONFIG_HOME:-$HOME/.config}/user-dirs.dirs
mkdir -p "$([ -f "$dirs" ] && . "$dirs"; echo "${XDG_DESKTOP_DIR:-$HOME/Desktop}")"
case "$1" in
test)
    cd tests/bin/Debug/net48
    xvfb-run -a -s "-screen 0 1280x1024x24" \
        mono "$packages/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe" Tests.dll -parallel none -noshadow
    ;;
start)
    shift
    echo "SMTP server $CYTOLOGY2_SMTP (mail kept in $CYTOLOGY2_MAILDIR), FTP server $CYTOLOGY2_FTP (user/pass, files in $CYTOLOGY2_FTPDIR)"
    cd src/bin/Debug/net48
    if [ -n "$DISPLAY" ]; then
        mono cytology2.exe "$@"
    else
        # a small window manager activates the window as a desktop does
        xvfb-run -a -s "-screen 0 1280x1024x24" sh -c 'evilwm -fn fixed & exec mono cytology2.exe "$@"' sh "$@"
    fi
    ;;
*)
    echo "usage: $0 test | start [URL]" >&2
    exit 2
    ;;
esac
