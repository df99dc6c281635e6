#!/bin/bash
# Prepara a máquina para compilar, testar e executar o DralaLio sob Mono (Debian):
# pacotes, MariaDB com o banco lanrinex e a conta do programa, nomes dos servidores
# apontando para esta máquina. Pode ser executado várias vezes.
set -e
RAIZ="$(cd "$(dirname "$0")/.." && pwd)"

PACOTES="mono-complete mariadb-server xvfb xdotool x11-utils trayer locales gcc libx11-dev libxres-dev"
FALTAM=""
for p in $PACOTES; do dpkg -s "$p" >/dev/null 2>&1 || FALTAM="$FALTAM $p"; done
if [ -n "$FALTAM" ]; then
  apt-get update -qq
  DEBIAN_FRONTEND=noninteractive apt-get install -y -qq $FALTAM >/dev/null
fi

# Datas no formato dd/MM/yyyy
if ! locale -a 2>/dev/null | grep -qi "pt_BR.utf8"; then
  sed -i 's/^# *pt_BR.UTF-8/pt_BR.UTF-8/' /etc/locale.gen
  locale-gen >/dev/null
fi

# Nomes dos servidores do produto apontando para esta máquina
for h in db1.example servidor-app.example www.servidor-app.example backup.servidor-app.example \
         gewebdados1.servidor-app.example fornecedor.example www.fornecedor.example backup.fornecedor.example \
         downloads.example backup.downloads.example termos.exemplo.example backup.termos.exemplo.example \
         ts1.servidor-app.example ts2.servidor-app.example; do
  grep -q "[[:space:]]$h\$" /etc/hosts || echo "127.0.0.1 $h" >> /etc/hosts
done

# MariaDB com o banco e a conta do programa (BancoDados). O MySql.Data 6.9 não aceita as
# colações sem Id do MariaDB 10.10+: NO_NULL_COLLATION_IDS as numera.
CNF=/etc/mysql/mariadb.conf.d/90-dralalio.cnf
if [ ! -f "$CNF" ]; then
  printf '[mysqld]\nold-mode = UTF8_IS_UTF8MB3,NO_NULL_COLLATION_IDS\n' > "$CNF"
  service mariadb stop >/dev/null 2>&1 || true
fi
if ! mysqladmin ping >/dev/null 2>&1; then
  service mariadb start >/dev/null
fi
mysql -uroot <<SQL
CREATE DATABASE IF NOT EXISTS lanrinex;
CREATE USER IF NOT EXISTS 'usuario_app'@'localhost' IDENTIFIED BY 'SUA_SENHA_AQUI';
CREATE USER IF NOT EXISTS 'usuario_app'@'127.0.0.1' IDENTIFIED BY 'SUA_SENHA_AQUI';
CREATE USER IF NOT EXISTS 'usuario_app'@'%' IDENTIFIED BY 'SUA_SENHA_AQUI';
GRANT ALL ON lanrinex.* TO 'usuario_app'@'localhost';
GRANT ALL ON lanrinex.* TO 'usuario_app'@'127.0.0.1';
GRANT ALL ON lanrinex.* TO 'usuario_app'@'%';
SQL
mysql -uroot lanrinex < "$RAIZ/src/sql/schema.sql"

# user32 do Windows: biblioteca nativa de stubs/user32 (Xlib)
gcc -shared -fPIC -O2 -o "$RAIZ/stubs/user32/libuser32.so" "$RAIZ/stubs/user32/user32.c" -lX11 -lXRes
