# Installs from Debian's packages what the program and its tests need to run under Mono and Xvfb.
PAQUETES="mono-runtime mono-devel libmono-system-windows-forms4.0-cil libmono-system-data4.0-cil libmono-system-drawing4.0-cil libgdiplus xvfb xauth $EXTRAS"
if ! dpkg -s $PAQUETES >/dev/null 2>&1; then
    apt-get update && apt-get install -y --no-install-recommends $PAQUETES
fi
