#!/bin/bash
# Prepares this machine to run LanteVia: MariaDB with the program's database, the ODBC DSN and the
# DSN values the program reads from Mono's registry. Run as root; running it again changes nothing.
# It installs no packages (see README.md for the apt packages). Each part is one step below; add
# further steps (printers, mail, web stand-in...) as functions and call them at the end.
set -e
cd "$(dirname "$0")"

DSN=sccplat_demo
DB=sccplat_demo
DB_USER=sccplat
DB_PASS=sccplat
DB_SERVER=localhost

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
    [ -f "$dir/prueba.key" ] || openssl req -x509 -newkey rsa:2048 -nodes -days 3650 -subj "/CN=lantevia prueba" \
        -keyout "$dir/prueba.key" -out "$dir/prueba.crt" 2>/dev/null
}

start_mariadb
create_database "$DB" 002_LanteVia/db/schema.sql
write_dsn "$DSN" "$DB"
start_printers
make_afip_certificate
