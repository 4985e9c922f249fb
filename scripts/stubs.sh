# Sourced by start.sh and test.sh: builds the stand-ins of stubs/, starts their servers when they are
# not running, and exports what the program needs to run here (C: drive, NTLM login, host names).
here=$(cd "$(dirname "${BASH_SOURCE[0]}")/.." && pwd)
standins=${STANDINS_DIR:-/var/lib/standins}
mkdir -p "$standins"

make -s -C "$here/stubs/cdrive"
for p in WebServer SqlServer; do
    dotnet build "$here/stubs/$p" -c Release -nologo -v q -clp:NoSummary >/dev/null || return 1
done

eval "$(bash "$here/stubs/WebServer/setup.sh" "$standins/web")"
export WEBSTANDIN_DATA="$standins/web/data"
mkdir -p "$WEBSTANDIN_DATA/downloads" "$WEBSTANDIN_DATA/Diretorio_de_backup"
bash "$here/stubs/erp/make_package.sh" "$WEBSTANDIN_DATA" >/dev/null

# Windows logins: Mono's SqlClient signs in through gss-ntlmssp with this user.
printf 'WORKGROUP:%s:standin\n' "$(id -un)" > "$standins/ntlm_user"
export NTLM_USER_FILE="$standins/ntlm_user"
export USERPROFILE='C:\Users\usuario'
export ERP_TRACE=${ERP_TRACE:-$standins/erp-trace.log}
export SQLSTANDIN_DATA="$standins/sql"

iniciar() { # name port command...
    local nome=$1 porta=$2; shift 2
    if ! (exec 3<>"/dev/tcp/127.0.0.1/$porta") 2>/dev/null; then
        nohup "$@" > "$standins/$nome.log" 2>&1 &
        echo $! > "$standins/$nome.pid"
        for _ in $(seq 100); do (exec 3<>"/dev/tcp/127.0.0.1/$porta") 2>/dev/null && break; sleep 0.2; done
    fi
}
iniciar web 443 mono "$here/stubs/WebServer/bin/Release/net48/WebServerStandin.exe"
iniciar sql 1433 mono "$here/stubs/SqlServer/bin/Release/net48/SqlServerStandin.exe"

export LD_PRELOAD="$here/stubs/cdrive/libcdrive.so"
