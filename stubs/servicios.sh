#!/bin/bash
# Prepara esta máquina para el programa y arranca los servidores que usa: MariaDB en 127.0.0.1 con el usuario
# milalia/milalia. Los datos quedan en $MILALIA_DATOS (por defecto /tmp/milalia).
DATOS=${MILALIA_DATOS:-/tmp/milalia}
PUERTO_DB=${MILALIA_PUERTO_DB:-3306}
mkdir -p "$DATOS"
# El sustituto de Crystal Reports queda como instalado en el registro de Mono, donde el programa
# busca el runtime al arrancar (modFunciones_comunes.programas).
CR=/etc/mono/registry/LocalMachine/software/microsoft/windows/currentversion/uninstall/crystalreports
mkdir -p $CR && printf '<values>\n<value name="DisplayName"\ntype="string">SAP Crystal Reports runtime engine for .NET Framework (32-bit)</value>\n</values>\n' > $CR/values.xml
if [ ! -d "$DATOS/db/mysql" ]; then
  mariadb-install-db --user=root --datadir="$DATOS/db" --lower-case-table-names=1 > "$DATOS/db-install.log" 2>&1
fi
if ! mariadb-admin --socket="$DATOS/db.sock" ping > /dev/null 2>&1; then
  setsid mariadbd --user=root --datadir="$DATOS/db" --socket="$DATOS/db.sock" --port="$PUERTO_DB" \
    --bind-address=127.0.0.1 --lower-case-table-names=1 > "$DATOS/db.log" 2>&1 < /dev/null &
  for i in $(seq 60); do mariadb-admin --socket="$DATOS/db.sock" ping > /dev/null 2>&1 && break; sleep 0.5; done
fi
for h in localhost %; do
  mariadb --socket="$DATOS/db.sock" -e "CREATE USER IF NOT EXISTS 'milalia'@'$h' IDENTIFIED BY 'milalia';
    GRANT ALL ON *.* TO 'milalia'@'$h' WITH GRANT OPTION;"
done
# Servidor de actualizaciones: OpenSSH (openssh-server) solo con SFTP en 127.0.0.1, usuario milalia/milalia,
# que empieza en $DATOS/sftp, donde la carpeta actualizaciones tiene un instalador anterior y otro posterior
# a la versión del programa (Version: 2.24). Su clave de equipo y su configuración quedan en $DATOS/sftp.
PUERTO_SFTP=${MILALIA_PUERTO_SFTP:-2222}
SFTP="$DATOS/sftp"
mkdir -p "$SFTP/actualizaciones" /run/sshd
id milalia > /dev/null 2>&1 || useradd --system --no-create-home --shell /usr/sbin/nologin milalia
echo 'milalia:milalia' | chpasswd
[ -f "$SFTP/clave" ] || ssh-keygen -q -t ed25519 -N '' -f "$SFTP/clave"
[ -f "$SFTP/actualizaciones/Setup_MilaLia_2.23" ] || seq 1 20000 > "$SFTP/actualizaciones/Setup_MilaLia_2.23"
[ -f "$SFTP/actualizaciones/Setup_MilaLia_2.25" ] || seq 1 50000 | sed 's/$/ MilaLia 2.25/' > "$SFTP/actualizaciones/Setup_MilaLia_2.25"
printf '%s\n' "Port $PUERTO_SFTP" "ListenAddress 127.0.0.1" "HostKey $SFTP/clave" "PidFile $SFTP/sshd.pid" \
  "UsePAM no" "PasswordAuthentication yes" "KbdInteractiveAuthentication no" "AllowUsers milalia" \
  "Subsystem sftp internal-sftp" "ForceCommand internal-sftp -d $SFTP" > "$SFTP/sshd_config"
if ! kill -0 "$(cat "$SFTP/sshd.pid" 2> /dev/null)" 2> /dev/null; then
  rm -f "$SFTP/sshd.pid"
  setsid /usr/sbin/sshd -D -f "$SFTP/sshd_config" -E "$SFTP/sshd.log" < /dev/null > /dev/null 2>&1 &
  for i in $(seq 20); do [ -f "$SFTP/sshd.pid" ] && break; sleep 0.2; done
fi
# Servidor de la asesoría (despacho): sus bases asesoria_god_* en el mismo MariaDB (stubs/despacho.sql).
mariadb --socket="$DATOS/db.sock" < "$(dirname "$0")/despacho.sql"
