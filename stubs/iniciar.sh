#!/usr/bin/env bash
# Arranca el sustituto de los servicios del registro (stubs/VehiculosServices) en 127.0.0.1 y el
# programa apuntando a él. Uso: bash stubs/iniciar.sh [base.db] [puerto]
# Sin base, hace una de muestra con el esquema del programa y los datos de tests/datos.sql.
set -e
cd "$(dirname "$0")/.."
base=${1:-/tmp/vehiculos-muestra.db}
puerto=${2:-8080}
dotnet build -v q -nologo src/TransferenciadeInformacinSistema.vbproj
dotnet build -v q -nologo stubs/VehiculosServices/VehiculosServices.vbproj
[ -f "$base" ] || cat src/BaseDeDatos.sql tests/datos.sql | sqlite3 "$base"
# La configuración que leen GetSetting y SaveSetting (la misma que guarda Opciones de Internet)
# vive, en Mono, en este archivo de su registro.
conf="$HOME/.mono/registry/CurrentUser/software/vb and vba program settings/transferencia de información sistema de vehículos/configuración"
raiz="http://127.0.0.1:$puerto/vehiculosservices"
mkdir -p "$conf"
cat > "$conf/values.xml" <<XML
<values>
<value name="Path" type="string">$base</value>
<value name="ProxyHost" type="string"></value>
<value name="ProxyPort" type="string">0</value>
<value name="ProxyURLA" type="string">$raiz/cedulaaltas.asmx</value>
<value name="ProxyURLB" type="string">$raiz/cedulaBajas.asmx</value>
<value name="ProxyURLT" type="string">$raiz/cedulatransferencias.asmx</value>
<value name="ProxyURLR" type="string">$raiz/Resguardoaltas.asmx</value>
</values>
XML
mono stubs/VehiculosServices/bin/Debug/net48/VehiculosServices.exe "$puerto" &
servidor=$!
trap 'kill $servidor' EXIT
MONO_IOMAP=all mono src/bin/Debug/net48/TransferenciadeInformacinSistema.exe
