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
# La clave Run del usuario, que en Windows existe siempre: Herramientas la lee al abrirse
# (frmHerramientas.comprobraInciarWindows) y la escribe al aceptar.
mkdir -p ~/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run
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
# Certificado de la empresa (CIF $MILALIA_CIF, por defecto el 12345678Z de las pruebas) en el almacén
# CurrentUser\My de Mono, donde modClienteAeat lo busca por el CIF: autofirmado, con su clave.
CIF=${MILALIA_CIF:-12345678Z}
if ! certmgr -list -c My 2> /dev/null | grep -q "CN=$CIF\$"; then
  makecert -r -n "CN=$CIF" -p12 "$DATOS/certificado.pfx" milalia "$DATOS/certificado.cer" > /dev/null &&
    certmgr -add -c -p milalia My "$DATOS/certificado.pfx" > /dev/null &&
    certmgr -importKey -c -p milalia My "$DATOS/certificado.pfx" > /dev/null || exit 1
fi
# Sustituto del servicio VERI*FACTU de la AEAT (stubs/Aeat) en 127.0.0.1, puerto $MILALIA_PUERTO_AEAT
# (8081), con el último registro aceptado de cada NIF en $DATOS/aeat.
PUERTO_AEAT=${MILALIA_PUERTO_AEAT:-8081}
dotnet build "$(dirname "$0")/Aeat" -v q -nologo > "$DATOS/aeat-build.log" 2>&1 || { cat "$DATOS/aeat-build.log"; exit 1; }
if ! kill -0 "$(cat "$DATOS/aeat.pid" 2> /dev/null)" 2> /dev/null; then
  MILALIA_PUERTO_AEAT=$PUERTO_AEAT setsid mono "$(dirname "$0")/Aeat/bin/Debug/net48/Aeat.exe" "$DATOS/aeat" \
    > "$DATOS/aeat.log" 2>&1 < /dev/null &
  echo $! > "$DATOS/aeat.pid"
  for i in $(seq 40); do (echo > /dev/tcp/127.0.0.1/$PUERTO_AEAT) 2> /dev/null && break; sleep 0.25; done
fi
# Correo para el envío de facturas (frmEnviarEmail): servidores de Debian en 127.0.0.1. dovecot da
# IMAP (puerto MILALIA_PUERTO_IMAP, 2143) y el envío SMTP con AUTH (MILALIA_PUERTO_SUBMISSION, 2587),
# con el buzón bar@laplaza.test, clave milalia; lo que se envía lo pasa a aiosmtpd
# (MILALIA_PUERTO_SMTP, 2525), que lo deja como maildir en $DATOS/correo/recibidos. Los buzones IMAP
# quedan en $DATOS/correo/buzones.
PUERTO_SMTP=${MILALIA_PUERTO_SMTP:-2525}
PUERTO_SUBMISSION=${MILALIA_PUERTO_SUBMISSION:-2587}
PUERTO_IMAP=${MILALIA_PUERTO_IMAP:-2143}
CORREO="$DATOS/correo"
# dovecot no deja entrar al buzón con el usuario root: como root, los buzones son del usuario dovecot.
if [ "$(id -u)" = 0 ]; then USUARIO_CORREO=dovecot; else USUARIO_CORREO=$(id -un); fi
mkdir -p "$CORREO/buzones" && chown "$USUARIO_CORREO" "$CORREO/buzones"
if ! kill -0 "$(cat "$CORREO/smtp.pid" 2> /dev/null)" 2> /dev/null; then
  setsid /usr/bin/python3 -m aiosmtpd -n -l "127.0.0.1:$PUERTO_SMTP" -c aiosmtpd.handlers.Mailbox "$CORREO/recibidos" \
    > "$CORREO/smtp.log" 2>&1 < /dev/null &
  echo $! > "$CORREO/smtp.pid"
fi
echo 'bar@laplaza.test:{PLAIN}milalia' > "$CORREO/usuarios"
cat > "$CORREO/dovecot.conf" <<FIN
base_dir = $CORREO/run
state_dir = $CORREO/estado
log_path = $CORREO/dovecot.log
protocols = imap submission
listen = 127.0.0.1
ssl = no
disable_plaintext_auth = no
auth_mechanisms = plain login
passdb {
  driver = passwd-file
  args = $CORREO/usuarios
}
userdb {
  driver = static
  args = uid=$USUARIO_CORREO gid=$USUARIO_CORREO home=$CORREO/buzones/%u
}
first_valid_uid = 1
mail_location = maildir:~/Maildir
namespace inbox {
  inbox = yes
  mailbox Sent {
    special_use = \Sent
    auto = subscribe
  }
}
service imap-login {
  inet_listener imap {
    port = $PUERTO_IMAP
  }
  inet_listener imaps {
    port = 0
  }
}
service submission-login {
  inet_listener submission {
    port = $PUERTO_SUBMISSION
  }
}
submission_relay_host = 127.0.0.1
submission_relay_port = $PUERTO_SMTP
FIN
if [ "$(id -u)" != 0 ]; then
  printf 'default_login_user = %s\ndefault_internal_user = %s\n' "$USUARIO_CORREO" "$USUARIO_CORREO" >> "$CORREO/dovecot.conf"
fi
if ! kill -0 "$(cat "$CORREO/run/master.pid" 2> /dev/null)" 2> /dev/null; then
  setsid dovecot -F -c "$CORREO/dovecot.conf" > "$CORREO/dovecot.err" 2>&1 < /dev/null &
fi
# Sustituto del servicio Haddock (stubs/Haddock) en 127.0.0.1, puerto MILALIA_PUERTO_HADDOCK (8082):
# da token solo a los valores Basic que envía el programa (frmCobrar, frmListaProductos, frmPrincipal y
# modComandas) y deja cada envío como una línea JSON en $DATOS/haddock/recibido.jsonl.
export MILALIA_PUERTO_HADDOCK=${MILALIA_PUERTO_HADDOCK:-8082}
if ! kill -0 "$(cat "$DATOS/haddock.pid" 2> /dev/null)" 2> /dev/null; then
  dotnet build "$(dirname "$0")/Haddock" -v q -nologo > "$DATOS/haddock-build.log" 2>&1 || { cat "$DATOS/haddock-build.log"; exit 1; }
  setsid mono "$(dirname "$0")/Haddock/bin/Debug/net48/Haddock.exe" "$DATOS/haddock/recibido.jsonl" \
    YOUR_API_BASIC_AUTH YOUR_BASIC_AUTH_TOKEN '<HADDOCK_BASIC_AUTH>' YOUR_HADDOCK_BASIC_AUTH > "$DATOS/haddock.log" 2>&1 < /dev/null &
  echo $! > "$DATOS/haddock.pid"
fi
for p in $PUERTO_SMTP $PUERTO_SUBMISSION $PUERTO_IMAP $MILALIA_PUERTO_HADDOCK; do
  for i in $(seq 40); do (echo > "/dev/tcp/127.0.0.1/$p") 2> /dev/null && break; sleep 0.25; done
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
# Carpeta del servidor web de la caja (C:\wamp64\www en el servidor Windows, con el servicio web de los
# terminales en MilaLia/api): $DATOS/www, que iniciar.sh y pruebas.sh enlazan como C:/wamp64/www junto
# al programa. Con el servidor "localhost" el programa copia ahí la carpeta api y las imágenes de las
# mesas; bajo MONO_IOMAP, Directory.CreateDirectory("C:\wamp64\www\...") crea una carpeta de nombre
# literal y solo File.Copy sigue las barras, así que esas dos carpetas ya existen, como en el servidor.
mkdir -p "$DATOS/www/MilaLia/api" "$DATOS/www/MilaLia/archivo/mesas"
# Al arrancar, la caja ("localhost") envía las ventas a la asesoría solo si www.google.com contesta al
# ping: si no contesta (o no hay orden ping), contesta este equipo.
ping -c 1 -W 2 www.google.com > /dev/null 2>&1 || grep -qw 'www\.google\.com' /etc/hosts || echo '127.0.0.1 www.google.com' >> /etc/hosts
# Servidor de la asesoría (despacho): sus bases asesoria_god_* en el mismo MariaDB (stubs/despacho.sql).
mariadb --socket="$DATOS/db.sock" < "$(dirname "$0")/despacho.sql"
