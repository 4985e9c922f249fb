#!/usr/bin/env bash
# Stands in for the ERP's update package: builds OUTDIR/uploads/ARQUIVOS2021.zip, as the vendor's update
# server serves it (the web server stand-in serves <data>/uploads/, so OUTDIR may be its data folder).
# Usage: make_package.sh OUTDIR
# The zip holds, flat, gzip-compressed files of each kind INSTALAR.Executa handles:
#   Allerel_SistemasGESTOR.exe.gz, UpdateBanco.exe.gz  the stand-in programs (built here first when needed)
#   Update.exe.gz                                       kept aside by the installer; the same stand-in program,
#                                                       which traces as "Update" if started
#   Suporte002.exe.gz, WinFormAnimation.dll.gz          names the installer skips
#   .dll .jpg .jpeg .png .rpt .xml .exe.config .frx .pdf  small made-up contents (the images are not real images)
set -euo pipefail

[[ $# -eq 1 ]] || { echo "usage: $0 OUTDIR" >&2; exit 2; }
here="$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)"
mkdir -p "$1/uploads"
zipfile="$(cd "$1/uploads" && pwd)/ARQUIVOS2021.zip"

# The two stand-in programs, built when missing or older than their sources.
for n in Allerel_SistemasGESTOR UpdateBanco; do
    exe="$here/$n/bin/Release/net48/$n.exe"
    if [[ ! -s "$exe" || -n "$(find "$here/ErpStandin.vb" "$here/$n/$n.vbproj" -newer "$exe")" ]]; then
        dotnet build "$here/$n/$n.vbproj" -c Release -nologo -v q -clp:NoSummary >&2
    fi
done

stage="$(mktemp -d)"
trap 'rm -rf "$stage"' EXIT
gz() { gzip -n -9 > "$stage/$1.gz"; }   # stdin -> stage/NAME.gz

gz Allerel_SistemasGESTOR.exe < "$here/Allerel_SistemasGESTOR/bin/Release/net48/Allerel_SistemasGESTOR.exe"
gz UpdateBanco.exe            < "$here/UpdateBanco/bin/Release/net48/UpdateBanco.exe"
gz Update.exe                 < "$here/UpdateBanco/bin/Release/net48/UpdateBanco.exe"
printf 'stand-in Suporte002.exe (skipped by the installer)\n' | gz Suporte002.exe
printf 'stand-in ERP library ErpComum.dll\n'                  | gz ErpComum.dll
printf 'stand-in WinFormAnimation.dll (skipped by the installer)\n' | gz WinFormAnimation.dll
printf 'stand-in image Logo.jpg\n'       | gz Logo.jpg
printf 'stand-in image Fundo.jpeg\n'     | gz Fundo.jpeg
printf 'stand-in image Icone.png\n'      | gz Icone.png
printf 'stand-in report Vendas.rpt\n'    | gz Vendas.rpt
printf 'stand-in report Etiqueta.frx\n'  | gz Etiqueta.frx
printf 'stand-in manual Manual.pdf\n'    | gz Manual.pdf
printf '<?xml version="1.0" encoding="utf-8"?>\n<Configuracao><Versao>2021.1-standin</Versao></Configuracao>\n' | gz Configuracao.xml
printf '<?xml version="1.0" encoding="utf-8"?>\n<Update><Versao>2021.1-standin</Versao></Update>\n' | gz Update.xml
for n in Allerel_SistemasGESTOR Update; do
    printf '<?xml version="1.0" encoding="utf-8"?>\n<configuration>\n  <startup><supportedRuntime version="v4.0" sku=".NETFramework,Version=v4.8" /></startup>\n  <appSettings><add key="StandIn" value="%s" /></appSettings>\n</configuration>\n' "$n" | gz "$n.exe.config"
done

touch -d '2021-01-01 00:00:00' "$stage"/*.gz
rm -f "$zipfile"
if command -v zip >/dev/null; then
    (cd "$stage" && zip -q -X -D "$zipfile" ./*.gz)
else
    (cd "$stage" && python3 -c 'import sys, zipfile; z = zipfile.ZipFile(sys.argv[1], "w", zipfile.ZIP_DEFLATED); [z.write(f) for f in sorted(sys.argv[2:])]; z.close()' "$zipfile" ./*.gz)
fi
echo "$zipfile"
