#!/bin/bash
# Prepares this machine to run LanteVia: MariaDB with the program's database, the ODBC DSN and the
# DSN values the program reads from Mono's registry, and the stand-ins for its remote services. Run as root; running it again changes nothing.
# It installs no packages (see README.md for the apt packages). Each part is a function below,
# called at the end.
set -e
cd "$(dirname "$0")"

DSN=sccplat_demo
DB=sccplat_demo
DB_USER=sccplat
DB_PASS=sccplat
DB_SERVER=localhost
REMOTE_DB=scc_remoto
WEB_PORT=8086
WEB_DIR=/var/lib/lantevia/web
MAIL_PORT=2525
MAIL_DIR=/var/lib/lantevia/correo

sql() { mysql --protocol=socket -uroot "$@"; }

start_mariadb() {
    # The legacy SQL writes '' into numeric and date columns: no strict mode.
    printf '[mysqld]\nsql_mode=NO_ENGINE_SUBSTITUTION\n' > /etc/mysql/mariadb.conf.d/99-lantevia.cnf
    if ! mysqladmin --protocol=socket -uroot ping >/dev/null 2>&1; then
        mkdir -p /run/mysqld /var/log/mysql && chown mysql:mysql /run/mysqld /var/log/mysql
        setsid mariadbd --user=mysql >>/var/log/mysql/mariadbd.log 2>&1 < /dev/null &
        for _ in $(seq 60); do
            mysqladmin --protocol=socket -uroot ping >/dev/null 2>&1 && break
            sleep 1
        done
    fi
    sql -e "SET GLOBAL sql_mode='NO_ENGINE_SUBSTITUTION'"
}

# Creates database $1 for the program's user and loads file $2 into it, only when the database is new.
create_database() {
    sql -e "CREATE USER IF NOT EXISTS '$DB_USER'@'localhost' IDENTIFIED BY '$DB_PASS';
            GRANT ALL ON \`$1\`.* TO '$DB_USER'@'localhost'"
    if [ -z "$(sql -N -e "SHOW DATABASES LIKE '$1'")" ]; then
        sql -e "CREATE DATABASE \`$1\` CHARACTER SET latin1 COLLATE latin1_swedish_ci"
        sql "$1" < "$2" || { sql -e "DROP DATABASE \`$1\`"; exit 1; }
    fi
}

# write_dsn NAME DATABASE: the DSN in /etc/odbc.ini and its values in Mono's registry
# (HKEY_LOCAL_MACHINE\Software\ODBC\ODBC.INI\NAME; Mono keeps key names in lower case).
write_dsn() {
    # The driver manager serializes the calls on a connection, as Windows' does: Mono's finalizer
    # thread frees the statements the program leaves open while it runs its next query.
    sed -i '/^\[MariaDB Unicode\]/,/^\[/{/^Threading=/d}; /^\[MariaDB Unicode\]/a Threading=2' /etc/odbcinst.ini
    local ini=/etc/odbc.ini
    touch "$ini"
    awk -v s="[$1]" '/^\[/{skip=($0==s)} !skip' "$ini" > "$ini.tmp" && mv "$ini.tmp" "$ini"
    printf '[%s]\nDriver=MariaDB Unicode\nSERVER=%s\nDATABASE=%s\nUSER=%s\nPASSWORD=%s\n\n' \
        "$1" "$DB_SERVER" "$2" "$DB_USER" "$DB_PASS" >> "$ini"
    local key="/etc/mono/registry/LocalMachine/software/odbc/odbc.ini/$(echo "$1" | tr 'A-Z' 'a-z')"
    mkdir -p "$key"
    cat > "$key/values.xml" <<EOF
<values>
<value name="UID" type="string">$DB_USER</value>
<value name="PWD" type="string">$DB_PASS</value>
<value name="SERVER" type="string">$DB_SERVER</value>
<value name="DATABASE" type="string">$2</value>
</values>
EOF
}

# Printers: CUPS with its PDF printer (Debian packages cups, printer-driver-cups-pdf). Starts cupsd
# when it is not running and makes the CUPS-PDF queue "PDF" exist and be the default. The PDFs land
# in ~/PDF of the user who prints (/root/PDF for root): "Out" in /etc/cups/cups-pdf.conf.
start_printers() {
    if ! lpstat -r 2>/dev/null | grep -qx "scheduler is running"; then
        mkdir -p /run/cups
        cupsd
        for _ in $(seq 30); do
            lpstat -r 2>/dev/null | grep -qx "scheduler is running" && break
            sleep 1
        done
    fi
    lpstat -p PDF >/dev/null 2>&1 ||
        lpadmin -p PDF -E -v cups-pdf:/ -m lsb/usr/cups-pdf/CUPS-PDF_opt.ppd 2>/dev/null
    lpadmin -d PDF
    lpoptions -d PDF >/dev/null
}

# The test certificate and key of this machine for the electronic invoicing stand-ins (stubs/Afip), in
# the folder where those stand-ins keep their tickets and ledger; the seeded conf_afip points at them.
make_afip_certificate() {
    local dir=/var/lib/lantevia/afip
    mkdir -p "$dir"
    # Mono pads the key's private values to full length when it hands the key on to BoringSSL, which
    # refuses one that then starts with a zero byte; such a key can't sign, so another is made.
    until full_length_key "$dir/prueba.key"; do
        openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=lantevia prueba" \
            -keyout "$dir/prueba.key" -out "$dir/prueba.crt" 2>/dev/null
    done
}

# full_length_key FILE: true when FILE is an RSA 2048 key whose d takes 256 bytes and dp, dq, qinv 128.
full_length_key() {
    [ -f "$1" ] && openssl rsa -in "$1" -traditional -outform DER 2>/dev/null | openssl asn1parse -inform DER |
        awk '/INTEGER/ { n++; sub(/.*l= */, ""); if ((n == 4 && $1 < 256) || (n > 6 && $1 < 128)) bad = 1 } END { exit bad }'
}

# listening PORT: true when something accepts connections on 127.0.0.1:PORT.
listening() { (exec 3<>/dev/tcp/127.0.0.1/"$1") 2>/dev/null; }

# start_service NAME PORT COMMAND...: runs the command in the background (pid in /run/lantevia-NAME.pid,
# output in /var/log/lantevia-NAME.log) unless something already listens on the port, then waits for it.
start_service() {
    local name=$1 port=$2; shift 2
    listening "$port" && return
    setsid "$@" >>"/var/log/lantevia-$name.log" 2>&1 < /dev/null &
    echo $! > "/run/lantevia-$name.pid"
    for _ in $(seq 50); do listening "$port" && return; sleep 0.2; done
    echo "lantevia-$name did not start: /var/log/lantevia-$name.log" >&2; exit 1
}

# Web platform stand-in (stubs/WebPlatform/server.py) on 127.0.0.1:$WEB_PORT, with the user, password
# and hash of the seeded conf_remoto; what it is sent is kept in $WEB_DIR (datos.json, imagenes/).
start_web_platform() {
    mkdir -p "$WEB_DIR"
    start_service web "$WEB_PORT" /usr/bin/python3 stubs/WebPlatform/server.py --puerto "$WEB_PORT" \
        --datos "$WEB_DIR" --usuario "$DB_USER" --clave "$DB_PASS" --hash "$REMOTE_DB"
}

# Mail: an SMTP sink (Debian python3-aiosmtpd) on 127.0.0.1:$MAIL_PORT, where the seeded
# conf_remoto tmail_* point. Each message, attachments included, is a file in $MAIL_DIR/new (a
# Maildir, made by the sink itself).
start_mail_sink() {
    mkdir -p "$(dirname "$MAIL_DIR")"
    start_service correo "$MAIL_PORT" /usr/bin/python3 -m aiosmtpd -n -l "127.0.0.1:$MAIL_PORT" \
        -c aiosmtpd.handlers.Mailbox "$MAIL_DIR"
}

# The program writes its price list to C:\Backups\ (inicioCentral.MenusInformesYBackup.vb), relative to its working folder: under
# Mono with MONO_IOMAP that is C:/Backups/ there. In the program's folder and the tests' it leads to /Backups,
# where the backup's mysqldump stand-in writes C:\Backups\.
link_backups() {
    local d
    for d in LanteVia/src/bin/Debug/net48 LanteVia/tests/bin/Debug/net48; do
        mkdir -p /Backups "$d/C:" && ln -sfn /Backups "$d/C:/Backups"
    done
}

# The program's file dialogs open on the Desktop (GetFolderPath(SpecialFolder.Desktop)), which every Windows
# account has; Mono shows an error instead of the dialog's folder when it is missing. It is made for the user who runs setup.sh.
make_desktop() {
    local user=${SUDO_USER:-$(id -un)}
    install -d -o "$user" "$(getent passwd "$user" | cut -d: -f6)/Desktop"
}

start_mariadb
create_database "$DB" LanteVia/db/schema.sql
write_dsn "$DSN" "$DB"
start_printers
make_afip_certificate
# Remote databases (DSN sccprof): a second database on this MariaDB, and scc_obsabex beside it.
create_database "$REMOTE_DB" LanteVia/db/remoto.sql
sql -e "GRANT ALL ON scc_obsabex.* TO '$DB_USER'@'localhost'"
write_dsn sccprof "$REMOTE_DB"
start_web_platform
start_mail_sink
link_backups
make_desktop
