#!/usr/bin/env bash
# Installs, from Debian's packages, what the site needs and the machine lacks: Mono, nginx,
# the FastCGI server for Mono and Firebird 3 (scripts/firebird.sh sets Firebird up).
set -euo pipefail
faltam=()
command -v mono >/dev/null || faltam+=(mono-complete)
command -v nginx >/dev/null || faltam+=(nginx-light)
command -v fastcgi-mono-server4 >/dev/null || faltam+=(mono-fastcgi-server4)
command -v isql-fb >/dev/null || faltam+=(firebird3.0-server)
command -v curl >/dev/null || faltam+=(curl)
if [ ${#faltam[@]} -gt 0 ]; then
  apt-get update
  DEBIAN_FRONTEND=noninteractive apt-get install -y "${faltam[@]}"
fi
