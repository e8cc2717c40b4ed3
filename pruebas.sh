#!/bin/bash
# Compila el programa y sus pruebas, arranca los servidores de stubs/ (en su propia carpeta y
# puertos) y pasa las pruebas con NUnit bajo Xvfb, en cultura es-ES. Termina con "N passed, N failed".
cd "$(dirname "$0")"
export MILALIA_DATOS=${MILALIA_DATOS:-/tmp/milalia-pruebas} MILALIA_PUERTO_DB=${MILALIA_PUERTO_DB:-3307}
export MILALIA_PUERTO_SFTP=${MILALIA_PUERTO_SFTP:-2223} MILALIA_PUERTO_AEAT=${MILALIA_PUERTO_AEAT:-8091}
export MILALIA_PUERTO_HADDOCK=${MILALIA_PUERTO_HADDOCK:-8092} MILALIA_PUERTO_SMTP=${MILALIA_PUERTO_SMTP:-2526}
export MILALIA_PUERTO_SUBMISSION=${MILALIA_PUERTO_SUBMISSION:-2588} MILALIA_PUERTO_IMAP=${MILALIA_PUERTO_IMAP:-2144}
dotnet build tests/MilaLia.Tests -v q -nologo || exit 1
bash stubs/servicios.sh || exit 1
cd tests/MilaLia.Tests/bin/Debug/net48
# El programa usa la carpeta del servidor web como C:\wamp64\www, relativa a la suya: es la de servicios.sh.
mkdir -p C:/wamp64 && ln -sfn "$MILALIA_DATOS/www" C:/wamp64/www
rm -f resultado.xml
LANG=es_ES.UTF-8 MONO_IOMAP=all xvfb-run -a -s "-screen 0 1280x1024x24" \
  mono nunit3-console.exe MilaLia.Tests.dll --inprocess --domain=None --noheader --result=resultado.xml "$@"
estado=$?
if [ ! -f resultado.xml ]; then echo "las pruebas no dejaron resultado.xml (salida $estado)"; exit 1; fi
cabecera=$(grep -m1 -o '<test-run [^>]*' resultado.xml)
echo "$(echo "$cabecera" | grep -o ' passed="[0-9]*"' | tr -dc 0-9) passed, $(echo "$cabecera" | grep -o ' failed="[0-9]*"' | tr -dc 0-9) failed"
exit $estado
