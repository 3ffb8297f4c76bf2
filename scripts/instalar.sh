#!/bin/bash
# Instala (apt-get) o que a compilação, os testes e o programa usam e ainda não estão na máquina.
set -e
faltam=""
command -v mono >/dev/null || faltam="$faltam mono-complete"
command -v Xvfb >/dev/null || faltam="$faltam xvfb"
command -v mariadbd >/dev/null || faltam="$faltam mariadb-server"
command -v mysqldump >/dev/null || faltam="$faltam mariadb-client"
command -v aiosmtpd >/dev/null || faltam="$faltam python3-aiosmtpd"
if [ -n "$faltam" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $faltam >/dev/null
fi
