#!/bin/bash
# Arranca el programa (bajo Xvfb si no hay pantalla) con los servidores de stubs/, en cultura es-ES.
cd "$(dirname "$0")"
dotnet build src -v q -nologo || exit 1
bash stubs/servicios.sh || exit 1
cd src/bin/Debug/net48
# El programa usa la carpeta del servidor web como C:\wamp64\www, relativa a la suya: es la de servicios.sh.
mkdir -p C:/wamp64 && ln -sfn "${MILALIA_DATOS:-/tmp/milalia}/www" C:/wamp64/www
# Verifactu va al sustituto de la AEAT de stubs/ en esta máquina.
sed -i '/name="urlVerifactu"/{n;s|<value>.*</value>|<value>http://127.0.0.1:'"${MILALIA_PUERTO_AEAT:-8081}"'/wlpl/TIKE-CONT/ws/SistemaFacturacion/VerifactuSOAP</value>|}' MilaLia.exe.config
sed -i '/name="urlHaddock"/{n;s|<value>.*</value>|<value>http://127.0.0.1:'"${MILALIA_PUERTO_HADDOCK:-8082}"'</value>|}' MilaLia.exe.config
# Actualizaciones (SFTP) y asesoría (MariaDB) en los servidores de servicios.sh.
sed -i '/name="servidorActualizaciones"/{n;s|<value>.*</value>|<value>127.0.0.1</value>|}' MilaLia.exe.config
sed -i "/name=\"puertoActualizaciones\"/{n;s|<value>.*</value>|<value>${MILALIA_PUERTO_SFTP:-2222}</value>|}" MilaLia.exe.config
sed -i '/name="usuarioActualizaciones"/{n;s|<value>.*</value>|<value>milalia</value>|}' MilaLia.exe.config
sed -i '/name="contraseñaActualizaciones"/{n;s|<value>.*</value>|<value>milalia</value>|}' MilaLia.exe.config
sed -i '/name="directorioActualizaciones"/{n;s|<value>.*</value>|<value>actualizaciones</value>|}' MilaLia.exe.config
sed -i "/name=\"huellaServidorActualizaciones\"/{n;s|<value>.*</value>|<value>$(ssh-keygen -lf "${MILALIA_DATOS:-/tmp/milalia}/sftp/clave.pub" | cut -d' ' -f2)</value>|}" MilaLia.exe.config
sed -i '/name="servidorDespacho"/{n;s|<value>.*</value>|<value>127.0.0.1</value>|}' MilaLia.exe.config
sed -i "/name=\"puertoDespacho\"/{n;s|<value>.*</value>|<value>${MILALIA_PUERTO_DB:-3306}</value>|}" MilaLia.exe.config
sed -i '/name="usuarioDespacho"/{n;s|<value>.*</value>|<value>milalia</value>|}' MilaLia.exe.config
sed -i '/name="contraseñaDespacho"/{n;s|<value>.*</value>|<value>milalia</value>|}' MilaLia.exe.config
export LANG=es_ES.UTF-8 MONO_IOMAP=all
if [ -n "$DISPLAY" ]; then exec mono MilaLia.exe; else exec xvfb-run -a -s "-screen 0 1280x1024x24" mono MilaLia.exe; fi
