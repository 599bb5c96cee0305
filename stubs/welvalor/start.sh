#!/usr/bin/env bash
# Stand-in for the Welvalor device (a Raspberry Pi logger) on this machine, on 127.0.0.1 only.
# Run as root; running it again is safe. It installs and starts:
#  - MariaDB with the database torvanor (schema.sql; per-year tables of this year),
#  - sshd and vsftpd for user pi, jailed in $JAIL with busybox and small device scripts,
#  - the logger's TCP service on port 51000 and its mDNS announcement on the loopback
#    (Logger/, a Visual Basic program),
#  - the logger process gbr3 inside the jail,
#  - the smart plugs on ports 8081-8083 (../plugs, a Visual Basic program).
# Nothing the program sends over SSH can reach this machine's own files, time or host name.
set -euo pipefail
here=$(cd "$(dirname "$0")" && pwd)
JAIL=/srv/welvalor
DB_PASSWORD='<password>'
PI_PASSWORD='<PI_PASSWORD>'
export DEBIAN_FRONTEND=noninteractive

packages="mariadb-server openssh-server vsftpd busybox-static openssl procps iproute2 mono-complete"
if ! dpkg -s $packages >/dev/null 2>&1; then
    apt-get update -q && apt-get install -y -q $packages
fi

# ---------------------------------------------------------------- MariaDB
cat > /etc/mysql/mariadb.conf.d/90-welvalor.cnf <<'EOF'
[mysqld]
bind-address = 127.0.0.1
sql_mode = STRICT_TRANS_TABLES,ERROR_FOR_DIVISION_BY_ZERO,NO_ENGINE_SUBSTITUTION
EOF
if ! mysqladmin ping >/dev/null 2>&1; then
    service mariadb start >/dev/null
fi
for i in $(seq 30); do mysqladmin ping >/dev/null 2>&1 && break; sleep 1; done
if ! mysql -e "SELECT 1 FROM torvanor.tblversion" >/dev/null 2>&1; then
    mysql < "$here/schema.sql"
fi
mysql <<EOF
ALTER USER 'root'@'localhost' IDENTIFIED VIA unix_socket OR mysql_native_password USING PASSWORD('$DB_PASSWORD');
CREATE USER IF NOT EXISTS 'root'@'127.0.0.1' IDENTIFIED BY '$DB_PASSWORD';
GRANT ALL PRIVILEGES ON *.* TO 'root'@'127.0.0.1' WITH GRANT OPTION;
EOF
year=$(date +%Y)
for n in 1 2 3 4; do
    cols=""
    for v in 180 181 182 280 281 282; do cols="$cols, Val_${v}_min DOUBLE NOT NULL DEFAULT 0, Val_${v}_max DOUBLE NOT NULL DEFAULT 0"; done
    mysql torvanor <<EOF
CREATE TABLE IF NOT EXISTS tblemlog_${year}_$n (
  Log_ID INT UNSIGNED NOT NULL AUTO_INCREMENT, Datum VARCHAR(8) NOT NULL DEFAULT '', Uhrzeit VARCHAR(6) NOT NULL DEFAULT '',
  Val_180 DOUBLE NOT NULL DEFAULT 0, Val_181 DOUBLE NOT NULL DEFAULT 0, Val_182 DOUBLE NOT NULL DEFAULT 0,
  Val_280 DOUBLE NOT NULL DEFAULT 0, Val_281 DOUBLE NOT NULL DEFAULT 0, Val_282 DOUBLE NOT NULL DEFAULT 0,
  Val_170 DOUBLE NOT NULL DEFAULT 0, Val_171 DOUBLE NOT NULL DEFAULT 0, Val_172 DOUBLE NOT NULL DEFAULT 0, Val_173 DOUBLE NOT NULL DEFAULT 0,
  Val_270 DOUBLE NOT NULL DEFAULT 0, Val_271 DOUBLE NOT NULL DEFAULT 0, Val_272 DOUBLE NOT NULL DEFAULT 0, Val_273 DOUBLE NOT NULL DEFAULT 0,
  T3 DOUBLE NOT NULL DEFAULT 0, T4 DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Log_ID), KEY Datum (Datum, Uhrzeit)) ENGINE=MyISAM;
CREATE TABLE IF NOT EXISTS tblstatistik_${year}_$n (
  Stat_ID INT UNSIGNED NOT NULL AUTO_INCREMENT, Datum VARCHAR(8) NOT NULL DEFAULT ''$cols,
  PRIMARY KEY (Stat_ID)) ENGINE=MyISAM;
EOF
done

# ---------------------------------------------------------------- user pi and the jail
id pi >/dev/null 2>&1 || useradd -M -d /home/pi pi
usermod -s /bin/bash pi   # the device's login shell (its echo knows -e)
echo "pi:$PI_PASSWORD" | chpasswd
pi_uid=$(id -u pi); pi_gid=$(id -g pi)

mkdir -p "$JAIL"/{bin,sbin,usr/bin,usr/local/bin,lib,lib64,dev,proc,tmp,etc/network,etc/lighttpd/conf-enabled,etc/init.d,var/log,var/lib/dhcp,var/lib/welvalor}
mkdir -p "$JAIL"/home/pi/{usb,welvalor/www/pages/config,welvalor/emergency_backup}
chmod 1777 "$JAIL/tmp"
[ -e "$JAIL/bin/busybox" ] || cp /bin/busybox "$JAIL/bin/busybox"
for applet in $("$JAIL/bin/busybox" --list); do
    case "$applet" in reboot|hostname|date|df|mount|uname|sh|busybox) continue ;; esac
    ln -sf /bin/busybox "$JAIL/bin/$applet"
done
[ -e "$JAIL/dev/null" ] || { mknod -m 666 "$JAIL/dev/null" c 1 3; mknod -m 666 "$JAIL/dev/zero" c 1 5; mknod -m 666 "$JAIL/dev/urandom" c 1 9; mknod -m 666 "$JAIL/dev/random" c 1 8; mknod -m 666 "$JAIL/dev/tty" c 5 0; }
mountpoint -q "$JAIL/proc" || mount --bind /proc "$JAIL/proc"

# dash as /bin/sh (busybox's own shell would run its applets before the scripts below), bash as
# pi's login shell, the real openssl (for 'openssl passwd -apr1') and pkill (busybox has none),
# with their libraries
for program in /bin/dash /bin/bash /usr/bin/openssl /usr/bin/pkill; do
    target="$JAIL$program"; [ "$program" = /bin/dash ] && target="$JAIL/bin/sh"
    [ -e "$target" ] && continue
    cp "$program" "$target"
    for lib in $(ldd "$program" | grep -o '/[^ ]*'); do mkdir -p "$JAIL$(dirname "$lib")"; [ -e "$JAIL$lib" ] || cp -L "$lib" "$JAIL$lib"; done
done

printf 'root:x:0:0:root:/root:/bin/sh\npi:x:%s:%s:pi:/home/pi:/bin/bash\n' "$pi_uid" "$pi_gid" > "$JAIL/etc/passwd"
printf 'root:x:0:\npi:x:%s:\n' "$pi_gid" > "$JAIL/etc/group"

tool() { cat > "$JAIL/usr/local/bin/$1"; chmod 755 "$JAIL/usr/local/bin/$1"; }
tool sudo <<'EOF'
#!/bin/sh
# Device stand-in: runs the command as pi inside the jail.
PATH=/usr/local/bin:/usr/bin:/bin:/sbin
export PATH
exec "$@"
EOF
tool reboot <<'EOF'
#!/bin/sh
# Device stand-in: records the reboot request and does nothing else.
echo "reboot $(date '+%Y-%m-%d %H:%M:%S')" >> /var/log/reboot-requests
EOF
tool passwd <<'EOF'
#!/bin/sh
# Device stand-in: 'passwd pi' reads the current password and the new one twice; the logger
# service (outside the jail) checks the current one and sets the new one for pi.
[ "${1:-pi}" = pi ] || { echo "passwd: You may not view or modify password information for $1." >&2; exit 1; }
IFS= read -r old; IFS= read -r new; IFS= read -r again
[ "$new" = "$again" ] || { echo "Sorry, passwords do not match." >&2; exit 10; }
case "$(printf 'PASSWD\n%s\n%s' "$old" "$new" | nc 127.0.0.1 51000)" in
    *PASSWD_DONE*) echo "passwd: password updated successfully" ;;
    *) echo "passwd: Authentication token manipulation error" >&2; exit 10 ;;
esac
EOF
tool hostname <<'EOF'
#!/bin/sh
# Device stand-in: the host name lives in the jail's /etc/hostname.
if [ -n "$1" ]; then echo "$1" > /etc/hostname; else cat /etc/hostname; fi
EOF
tool date <<'EOF'
#!/bin/sh
# Device stand-in: the device's clock is this machine's plus an offset kept in the jail.
offset=$(cat /var/lib/welvalor/timeoffset 2>/dev/null || echo 0)
now=$(( $(busybox date +%s) + offset ))
format=""; set_to=""
while [ $# -gt 0 ]; do
    case "$1" in
        -s) set_to="$2"; shift ;;
        +*) format="$1" ;;
    esac
    shift
done
if [ -n "$set_to" ]; then
    case "$set_to" in
        [0-9][0-9][0-9][0-9][0-9][0-9][0-9][0-9])
            spec="$(echo "$set_to" | cut -c1-4)-$(echo "$set_to" | cut -c5-6)-$(echo "$set_to" | cut -c7-8) $(busybox date -d @$now +%H:%M:%S)" ;;
        *:*) spec="$(busybox date -d @$now +%Y-%m-%d) $set_to" ;;
        *) spec="$set_to" ;;
    esac
    target=$(busybox date -d "$spec" +%s) || exit 1
    echo $(( target - $(busybox date +%s) )) > /var/lib/welvalor/timeoffset
    now=$target
fi
if [ -n "$format" ]; then busybox date -d @$now "$format"; else busybox date -d @$now; fi
EOF
tool timedatectl <<'EOF'
#!/bin/sh
# Device stand-in: the time zone lives in the jail's /etc/timezone.
case "$1" in
    set-timezone) echo "$2" > /etc/timezone ;;
    list-timezones) printf 'Europe/Berlin\nEurope/Vienna\nEurope/Zurich\nEurope/London\nAmerica/New_York\n' ;;
    *) echo "      Local time: $(date)"; echo "       Time zone: $(cat /etc/timezone)" ;;
esac
EOF
tool vcgencmd <<'EOF'
#!/bin/sh
# Device stand-in: the SoC temperature.
[ "$1" = measure_temp ] && echo "temp=$(cat /var/lib/welvalor/temperature 2>/dev/null || echo 48.3)'C"
EOF
tool df <<'EOF'
#!/bin/sh
# Device stand-in: the SD card and the USB stick.
echo "Filesystem      Size  Used Avail Use% Mounted on"
echo "/dev/root        15G  3.2G   11G  23% /"
[ -d /home/pi/usb ] && echo "/dev/sda1       7.5G  1.0G  6.5G  14% /home/pi/usb"
EOF
tool uname <<'EOF'
#!/bin/sh
# Device stand-in: a Raspberry Pi kernel.
case "$1" in -r) echo 5.10.92-v7+ ;; -a) echo "Linux $(hostname) 5.10.92-v7+ armv7l GNU/Linux" ;; *) echo Linux ;; esac
EOF
tool mount <<'EOF'
#!/bin/sh
# Device stand-in: the USB stick is mounted on /home/pi/usb.
echo "/dev/sda1 on /home/pi/usb type vfat (rw,relatime)"
EOF
tool lighty-enable-mod <<'EOF'
#!/bin/sh
# Device stand-in: enabling a lighttpd module only records it.
echo "$*" >> /var/log/lighttpd-mods
EOF
tool service <<'EOF'
#!/bin/sh
# Device stand-in: services are not run; the request is recorded.
echo "$*" >> /var/log/service-requests
EOF
cat > "$JAIL/etc/init.d/lighttpd" <<'EOF'
#!/bin/sh
# Device stand-in: the web server is not run; the request is recorded.
echo "lighttpd $*" >> /var/log/service-requests
EOF
chmod 755 "$JAIL/etc/init.d/lighttpd"
tool gbr3 <<'EOF'
#!/bin/sh
# Device stand-in: the logger process (Gambas runtime); it only runs.
while :; do sleep 60; done
EOF
cat > "$JAIL/home/pi/welvalor/welvalor.gambas" <<'EOF'
#!/bin/sh
# Device stand-in: starts the logger process gbr3.
exec /usr/local/bin/gbr3
EOF
cat > "$JAIL/home/pi/welvalor/filecheck" <<'EOF'
#!/bin/sh
# Device stand-in: the logger's file check.
exit 0
EOF
chmod 755 "$JAIL/home/pi/welvalor/welvalor.gambas" "$JAIL/home/pi/welvalor/filecheck"

# device files that the program reads and writes, created once
[ -e "$JAIL/etc/hostname" ] || echo welvalor > "$JAIL/etc/hostname"
[ -e "$JAIL/etc/hosts" ] || printf '127.0.0.1       localhost\n127.0.1.1       welvalor\n' > "$JAIL/etc/hosts"
[ -e "$JAIL/etc/timezone" ] || echo Europe/Berlin > "$JAIL/etc/timezone"
[ -e "$JAIL/etc/sysctl.conf" ] || echo '# sysctl' > "$JAIL/etc/sysctl.conf"
[ -e "$JAIL/etc/network/interfaces" ] || printf 'auto lo\niface lo inet loopback\n\nauto eth0\niface eth0 inet dhcp\n' > "$JAIL/etc/network/interfaces"
[ -n "$(ls -A "$JAIL/var/lib/dhcp")" ] || echo 'lease { }' > "$JAIL/var/lib/dhcp/dhclient.eth0.leases"
touch "$JAIL/var/log/reboot-requests"
[ -e /home/pi ] || ln -s "$JAIL/home/pi" /home/pi   # vsftpd enters the home before local_root
chown -R pi:pi "$JAIL/home/pi" "$JAIL/etc/network" "$JAIL/etc/lighttpd" "$JAIL/var/log" "$JAIL/var/lib/dhcp" "$JAIL/var/lib/welvalor"
chown pi:pi "$JAIL"/etc/{hostname,hosts,timezone,sysctl.conf}

# ---------------------------------------------------------------- SSH/SFTP and FTP
ssh-keygen -A >/dev/null
mkdir -p /run/sshd
cat > /etc/ssh/sshd_welvalor_config <<EOF
ListenAddress 127.0.0.1
Port 22
HostKey /etc/ssh/ssh_host_ed25519_key
HostKey /etc/ssh/ssh_host_rsa_key
PasswordAuthentication yes
KbdInteractiveAuthentication no
UsePAM yes
PidFile /run/sshd-welvalor.pid
AllowUsers pi
Subsystem sftp internal-sftp
Match User pi
    ChrootDirectory $JAIL
EOF
if ! pgrep -f "sshd -f /etc/ssh/sshd_welvalor_config" >/dev/null; then
    /usr/sbin/sshd -f /etc/ssh/sshd_welvalor_config
fi

mkdir -p /var/run/vsftpd/empty
cat > /etc/vsftpd-welvalor.conf <<EOF
listen=YES
listen_address=127.0.0.1
background=YES
anonymous_enable=NO
local_enable=YES
write_enable=YES
local_umask=022
chroot_local_user=YES
allow_writeable_chroot=YES
local_root=$JAIL
pam_service_name=vsftpd
secure_chroot_dir=/var/run/vsftpd/empty
pasv_enable=YES
pasv_address=127.0.0.1
pasv_min_port=40000
pasv_max_port=40100
EOF
if ! pgrep -f "vsftpd /etc/vsftpd-welvalor.conf" >/dev/null; then
    vsftpd /etc/vsftpd-welvalor.conf
fi

# ---------------------------------------------------------------- logger service and process
# mDNS stays on the loopback: multicast on lo and the mDNS group routed there.
ip link set lo multicast on
ip route replace 224.0.0.251/32 dev lo
# A logger built from other sources than these is replaced.
logger_sum=$(cat "$here"/Logger/Logger.vb* | md5sum)
if [ "$(cat /opt/welvalor-logger/sources.md5 2>/dev/null)" != "$logger_sum" ]; then
    pkill -f "Welvalor.Logger.exe" || true
    dotnet build -nologo -v q "$here/Logger/Logger.vbproj" -o /opt/welvalor-logger >/dev/null
    echo "$logger_sum" > /opt/welvalor-logger/sources.md5
fi
if ! pgrep -f "Welvalor.Logger.exe" >/dev/null; then
    nohup mono /opt/welvalor-logger/Welvalor.Logger.exe "$JAIL" >/var/log/welvalor-logger.log 2>&1 &
fi
# the smart plugs that F_Steckdose switches, separate devices: stubs/plugs (Visual Basic)
if ! pgrep -f "Welvalor.Plugs.exe" >/dev/null; then
    dotnet build -nologo -v q "$here/../plugs/Plugs.vbproj" -o /opt/welvalor-plugs >/dev/null
    nohup mono /opt/welvalor-plugs/Welvalor.Plugs.exe /var/lib/welvalor-plugs >/var/log/welvalor-plugs.log 2>&1 &
fi
if ! pgrep -x gbr3 >/dev/null; then
    nohup chroot --userspec=pi:pi "$JAIL" /home/pi/welvalor/welvalor.gambas >/dev/null 2>&1 &
fi
for port in 51000 8083; do
    for i in $(seq 30); do (exec 3<>/dev/tcp/127.0.0.1/$port) 2>/dev/null && break; sleep 1; done
done
echo "Welvalor stand-in runs on 127.0.0.1 (MariaDB 3306, SSH 22, FTP 21, logger 51000; plugs 8081-8083)."
