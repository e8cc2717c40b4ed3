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
# El registro de Mono empieza vacío: la clave Run del usuario, que en Windows siempre existe, queda
# creada para "Iniciar con Windows" (frmHerramientas).
mkdir -p "$HOME/.mono/registry/CurrentUser/software/microsoft/windows/currentversion/run"
