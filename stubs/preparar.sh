# Sourced by tests/run and by start: installs what is missing, builds the stand-ins in stubs/ and
# starts them on 127.0.0.1 (SQL Server on 14333, the licence service on 18080); they stop when
# the calling script ends.
raiz=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
faltan=""
for paquete in mono-devel xvfb xauth libmono-sqlite4.0-cil; do
    dpkg -s "$paquete" >/dev/null 2>&1 || faltan="$faltan $paquete"
done
if [ -n "$faltan" ]; then
    apt-get update -qq && DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $faltan >/dev/null || exit 1
fi
for proyecto in ServidorSql LicenciaWeb; do
    dotnet build -nologo -v q "$raiz/stubs/$proyecto/$proyecto.vbproj" >/dev/null || { echo "stubs/$proyecto does not build"; exit 1; }
done
mono "$raiz/stubs/ServidorSql/bin/Debug/net48/ServidorSql.exe" 14333 "$raiz/stubs/ServidorSql/empresa.sql" >/dev/null &
servidores="$!"
mono "$raiz/stubs/LicenciaWeb/bin/Debug/net48/LicenciaWeb.exe" 18080 >/dev/null &
servidores="$servidores $!"
trap 'kill $servidores 2>/dev/null' EXIT
for puerto in 14333 18080; do
    for intento in $(seq 50); do
        (echo >"/dev/tcp/127.0.0.1/$puerto") 2>/dev/null && break
        sleep 0.2
    done
done
export MONO_IOMAP=all
