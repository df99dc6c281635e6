#!/bin/bash
# Dados de exemplo para experimentar o programa: o cliente 00042 (CNPJ 11.222.333/0001-81),
# seu servidor ts1 com o compartilhamento do cliente (o GE em ge/ge.exe) e uma sessão aberta
# desta máquina no servidor de terminais, com as pastas da sessão em
# /var/tmp/dralalio-sessao/00042.ana. Precisa do banco de scripts/ambiente.sh.
set -e
RAIZ="$(cd "$(dirname "$0")/.." && pwd)"
PASTA=/var/tmp/dralalio-sessao/00042.ana
# Compartilhamento do cliente no servidor ts1 (o que o "net use" mapeia), com o GE
COMP="${DRALALIO_DADOS:-/var/tmp/dralalio-servidor}/compartilhamentos/ts1.servidor-app.example"
mkdir -p "$COMP/00042/ge" "$COMP/00042/GE/JPG" "$COMP/00042/Nfe" "$COMP/00042/Bancos" "$COMP/00042/Documentos" "$COMP/CEP"
[ -f "$RAIZ/stubs/Programas/bin/Debug/net48/Programas.exe" ] || dotnet build "$RAIZ/stubs/Programas" -nologo -v q -clp:ErrorsOnly
cp "$RAIZ/stubs/Programas/bin/Debug/net48/Programas.exe" "$COMP/00042/ge/ge.exe"
mkdir -p "$PASTA/Desktop" "$PASTA/Documentos" "$PASTA/Downloads"
mysql -uroot lanrinex <<SQL
DELETE FROM usuario WHERE Codigo = 1;
INSERT INTO usuario (Codigo, CodigoGrupo, Login, Senha, CPFCNPJ, RazaoSocial, NomeFantasia, Email, CodigoCliente, DataCriacao)
  VALUES (1, 11, '11222333000181', 'Gestor@42', '11222333000181', 'Cliente Exemplo Ltda', 'Cliente Exemplo', 'contato@cliente.example', 42, NOW());
DELETE FROM DralaLioPastas WHERE Pasta = '00042';
INSERT INTO DralaLioPastas (Servidor, Pasta, ForcaDesconexaoUnidade) VALUES ('ts1.servidor-app.example', '00042', 1);
REPLACE INTO DralaLioClientes (Codigo, MonitoraQualidadeConexao, MonitoramentoTempoReal) VALUES ('00042', 1, 1);
REPLACE INTO DralaLioServidores (Servidor) VALUES ('ts1.servidor-app.example');
UPDATE DralaLioAcessos SET DataLogout = NOW(), ModoLogout = 'Normal' WHERE Login = '00042.ana' AND DataLogout IS NULL;
INSERT INTO DralaLioAcessos (Login, Servidor, DataLogin, ModoLogin, NomeComputador, EnderecoIP, SessionId, DesktopFolder, DocumentsFolder, DownloadsFolder, CodigoCliente)
  VALUES ('00042.ana', 'ts1.servidor-app.example', NOW(), 'Normal', '$(hostname)', '127.0.0.1', 3, '$PASTA/Desktop', '$PASTA/Documentos', '$PASTA/Downloads', 42);
SQL
