# Sourced by test.sh and start.sh: installs and starts what the program needs here. Idempotent.
here=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)

need=""
for p in mono-complete libgdiplus xvfb xauth openssl ca-certificates-mono cups printer-driver-cups-pdf poppler-utils \
         libasound2 zbar-tools; do
    dpkg -s "$p" >/dev/null 2>&1 || need="$need $p"
done
if [ -n "$need" ]; then
    apt-get update -q && DEBIAN_FRONTEND=noninteractive apt-get install -y -q $need || return 1
fi

# A display for Windows Forms: Xvfb on :99 unless one is set.
if [ -z "$DISPLAY" ]; then
    export DISPLAY=:99
    if ! { [ -f /tmp/.X99-lock ] && kill -0 "$(tr -d ' ' < /tmp/.X99-lock)" 2>/dev/null; }; then
        rm -f /tmp/.X99-lock /tmp/.X11-unix/X99
        (Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &)
        for i in $(seq 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.1; done
    fi
fi
# The ticket folder's paths are written with backslashes.
export MONO_IOMAP=all

# The HTML engine's stand-in (stubs/MonoWebKit), which Mono's WebBrowser loads by name: it draws nothing.
dotnet build -v q -nologo "$here/stubs/MonoWebKit/MonoWebKit.vbproj" >/dev/null || return 1
export MONO_BROWSER_ENGINE=webkit MONO_PATH="$here/stubs/MonoWebKit/bin/Debug/net48"

# The check-in web server's stand-in (stubs/CheckinServer): a test CA trusted by the system and Mono, a
# certificate for checkin.example, the host names on this machine, and the server on 127.0.0.1:443.
state=/var/lib/fenvovia
mkdir -p "$state"
if [ ! -f "$state/server.pfx" ]; then
    openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=FenvoVia test CA" \
        -keyout "$state/ca.key" -out "$state/ca.crt" >/dev/null 2>&1 &&
    openssl req -newkey rsa:2048 -nodes -subj "/CN=checkin.example" -keyout "$state/server.key" -out "$state/server.csr" >/dev/null 2>&1 &&
    printf "subjectAltName=DNS:checkin.example,DNS:localhost,DNS:qr.registration.example,IP:127.0.0.1\n" > "$state/san.ext" &&
    openssl x509 -req -in "$state/server.csr" -CA "$state/ca.crt" -CAkey "$state/ca.key" -CAcreateserial -days 3650 \
        -extfile "$state/san.ext" -out "$state/server.crt" >/dev/null 2>&1 &&
    openssl pkcs12 -export -in "$state/server.crt" -inkey "$state/server.key" -passout pass: \
        -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1 -out "$state/server.pfx" || return 1
fi
if ! cmp -s "$state/ca.crt" /usr/local/share/ca-certificates/fenvovia-test-ca.crt; then
    cp "$state/ca.crt" /usr/local/share/ca-certificates/fenvovia-test-ca.crt && update-ca-certificates >/dev/null 2>&1
fi
if ! grep -q "checkin.example" /etc/hosts; then
    [ -n "$(tail -c1 /etc/hosts)" ] && echo >> /etc/hosts
    echo "127.0.0.1 checkin.example qr.registration.example" >> /etc/hosts
fi
export FENVOVIA_SAMPLE="$here/stubs/CheckinServer/sample-data.xml" FENVOVIA_DATA="$state/data.xml"
[ -f "$FENVOVIA_DATA" ] || cp "$FENVOVIA_SAMPLE" "$FENVOVIA_DATA"
dotnet build -v q -nologo "$here/stubs/CheckinServer/CheckinServer.vbproj" >/dev/null || return 1
pkill -f "CheckinServer.exe" && sleep 0.5
(cd "$state" || exit; nohup mono "$here/stubs/CheckinServer/bin/Debug/net48/CheckinServer.exe" "$FENVOVIA_DATA" server.pfx 443 \
    > "$state/server.log" 2>&1 &)
for i in $(seq 100); do (exec 3<>/dev/tcp/127.0.0.1/443) 2>/dev/null && break; sleep 0.1; done

# The badge printer's stand-in: CUPS with cups-pdf as the default printer; each print is a PDF in
# $FENVOVIA_PDF.
export FENVOVIA_PDF="$state/pdf"
mkdir -p "$FENVOVIA_PDF"
if ! grep -q "^Out $FENVOVIA_PDF" /etc/cups/cups-pdf.conf; then
    sed -i "s|^Out .*|Out $FENVOVIA_PDF|" /etc/cups/cups-pdf.conf
fi
if ! lpstat -r >/dev/null 2>&1 || lpstat -r 2>&1 | grep -q "not running"; then
    cupsd
    for i in $(seq 50); do lpstat -r 2>&1 | grep -q "is running" && break; sleep 0.1; done
fi
lpstat -p PDF >/dev/null 2>&1 || lpadmin -p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd
lpstat -d 2>/dev/null | grep -q "PDF" || lpadmin -d PDF

# The sound card's stand-in: ALSA's default device appends what is played to $FENVOVIA_SOUND.
export ALSA_CONFIG_PATH="$here/stubs/alsa/asound.conf" FENVOVIA_SOUND="$state/sound.raw"

# The webcam's stand-in: stubs/zbarcam, first on PATH, reads the pictures put into $ZBARCAM_DIR.
export PATH="$here/stubs:$PATH" ZBARCAM_DIR="$state/camera"
mkdir -p "$ZBARCAM_DIR"
