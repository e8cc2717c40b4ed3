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
