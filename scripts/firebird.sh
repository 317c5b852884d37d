#!/bin/bash
# Servidor Firebird 3 do site: instala (firebird3.0-server), define a senha do SYSDBA (a de
# SenhaFirebird em ASP/Site/AppParametros/SED Parametros.XML), inicia o servidor em
# 127.0.0.1:3050 e cria a base a partir de database/.
# Uso: bash scripts/firebird.sh [--recreate]   (--recreate apaga e recria a base)
set -euo pipefail

RAIZ="$(cd "$(dirname "$0")/.." && pwd)"
SENHA='<FIREBIRD_PASSWORD>'
BASE=/var/lib/firebird/3.0/data/sed.fdb
SEGURANCA=/var/lib/firebird/3.0/system/security3.fdb
DSN="localhost/3050:$BASE"

escutando() { (exec 3<>/dev/tcp/127.0.0.1/3050) 2>/dev/null; }
isql_sysdba() { isql-fb -q -b -user SYSDBA -password "$SENHA" "$@"; }

if ! command -v isql-fb >/dev/null; then
    apt-get update
    DEBIAN_FRONTEND=noninteractive apt-get install -y firebird3.0-server
fi

# Com o servidor parado, a senha é gravada direto na base de segurança.
if ! escutando; then
    echo "create or alter user SYSDBA password '$SENHA' using plugin Srp; commit;" |
        runuser -u firebird -- isql-fb -q -b -user SYSDBA "$SEGURANCA"
    runuser -u firebird -- /usr/sbin/fbguard -daemon -forever < /dev/null > /dev/null 2>&1
    for _ in $(seq 1 30); do
        escutando && break
        sleep 1
    done
    escutando || { echo "Firebird não respondeu na porta 3050" >&2; exit 1; }
fi

if [ "${1:-}" = "--recreate" ] && [ -e "$BASE" ]; then
    # Desconecta quem estiver usando a base antes de apagá-la.
    gfix -shut single -force 0 -user SYSDBA -password "$SENHA" "$DSN"
    echo "drop database;" | isql_sysdba "$DSN"
fi

if [ ! -e "$BASE" ]; then
    if ! isql-fb -q -b -ch UTF8 <<EOF
CREATE DATABASE '$DSN' USER 'SYSDBA' PASSWORD '$SENHA' DEFAULT CHARACTER SET WIN1252;
INPUT '$RAIZ/database/schema.sql';
INPUT '$RAIZ/database/seed.sql';
COMMIT;
EOF
    then
        [ -e "$BASE" ] && echo "drop database;" | isql_sysdba "$DSN"
        exit 1
    fi
    echo "Base criada: $BASE"
fi
