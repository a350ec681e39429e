# Sourced by test.sh and start.sh: starts what MT0604B needs on this machine when it is not
# running yet (MariaDB with the MT0604B database, its user and the schema; Xvfb when there is no
# display), builds the modem-line library for the serial stand-in, and sets the Shift_JIS locale.
root=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
if ! mysqladmin ping >/dev/null 2>&1; then
    service mariadb start >/dev/null || exit 1
fi
mysql -e "CREATE DATABASE IF NOT EXISTS MT0604B CHARACTER SET utf8mb4;
          CREATE USER IF NOT EXISTS 'mt0604b'@'localhost' IDENTIFIED BY 'mt0604b';
          GRANT ALL ON MT0604B.* TO 'mt0604b'@'localhost';" || exit 1
mysql MT0604B < "$root/src/DB/schema.sql" || exit 1
if [ -z "${DISPLAY:-}" ]; then
    export DISPLAY=:99
    # A lock and socket left by an Xvfb that has ended (a restored machine) would stop a new one.
    if ! kill -0 "$(cat /tmp/.X99-lock 2>/dev/null)" 2>/dev/null; then
        rm -f /tmp/.X99-lock /tmp/.X11-unix/X99
        Xvfb :99 -screen 0 1280x1024x24 >/dev/null 2>&1 &
        for _ in $(seq 50); do [ -e /tmp/.X11-unix/X99 ] && break; sleep 0.1; done
    fi
fi
locale -a | grep -qi '^ja_JP.sjis$' || localedef -c -f SHIFT_JIS -i ja_JP ja_JP.SJIS 2>/dev/null
# Shift_JIS text as on Japanese Windows; system messages stay ASCII, since Mono 6.8 cannot convert
# a Shift_JIS error text of a failed serial port and then stops the program.
export LANG=ja_JP.SJIS LC_MESSAGES=C MONO_IOMAP=all
gcc -shared -fPIC -O2 -o "$root/stubs/libptymodem.so" "$root/stubs/ptymodem.c" -ldl || exit 1
