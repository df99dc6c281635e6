-- Esquema MySQL das tabelas que o DralaLio lê e grava (banco lanrinex).
CREATE TABLE IF NOT EXISTS usuario (
  Codigo INT NOT NULL PRIMARY KEY,
  CodigoGrupo SMALLINT NOT NULL DEFAULT 0,
  Login VARCHAR(20) NOT NULL,
  Senha VARCHAR(50) NULL,
  PodeAlterarSenha BIT(1) NULL,
  AlteraSenhaProximoLogin BIT(1) NULL,
  CPFCNPJ VARCHAR(14) NULL,
  RazaoSocial VARCHAR(70) NULL,
  NomeFantasia VARCHAR(70) NULL,
  Endereco VARCHAR(70) NULL,
  Bairro VARCHAR(30) NULL,
  Cidade VARCHAR(30) NULL,
  UF VARCHAR(2) NULL,
  CEP VARCHAR(9) NULL,
  Telefone VARCHAR(16) NULL,
  Email VARCHAR(70) NULL,
  CodigoVerificacao VARCHAR(10) NULL,
  Verificado BIT(1) NULL,
  Bloqueado BIT(1) NULL,
  DataCriacao DATETIME NULL,
  DataModificacao DATETIME NULL,
  CodigoCliente INT NULL,
  Sistema VARCHAR(3) NULL,
  Latitude DOUBLE NULL,
  Longitude DOUBLE NULL,
  Segmento VARCHAR(50) NULL,
  AcessoFinanceiroDralaLio INT NOT NULL DEFAULT 0,
  AdminDralaLio INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS Log (
  Codigo INT NOT NULL PRIMARY KEY,
  Usuario INT NULL,
  Acao VARCHAR(500) NULL,
  Data DATETIME NULL,
  EnderecoIP VARCHAR(50) NULL
);

CREATE TABLE IF NOT EXISTS DralaLioPastas (
  Codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Servidor VARCHAR(100) NOT NULL,
  Pasta VARCHAR(20) NOT NULL,
  ForcaDesconexaoUnidade INT NOT NULL DEFAULT 0,
  DataParada DATETIME NULL,
  DataExclusao DATETIME NULL
);

CREATE TABLE IF NOT EXISTS DralaLioClientes (
  Codigo VARCHAR(5) NOT NULL PRIMARY KEY,
  MonitoraQualidadeConexao INT NOT NULL DEFAULT 0,
  MonitoramentoTempoReal INT NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS DralaLioQualidadeConexao (
  Codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  URL VARCHAR(200) NOT NULL,
  CodigoCliente INT NOT NULL,
  Data DATETIME NOT NULL,
  NomeComputador VARCHAR(100) NOT NULL,
  PingsEnviados INT NULL,
  PingsRecebidos INT NULL,
  PingsPerdidos INT NULL,
  PingMinimo DOUBLE NULL,
  PingMaximo DOUBLE NULL,
  PingMedio DOUBLE NULL,
  Login VARCHAR(100) NULL
);

CREATE TABLE IF NOT EXISTS DralaLioServidores (
  Servidor VARCHAR(100) NOT NULL PRIMARY KEY,
  UltimoTesteAcesso DATETIME NULL
);

CREATE TABLE IF NOT EXISTS DralaLioAcessos (
  Codigo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Login VARCHAR(100) NOT NULL,
  Servidor VARCHAR(100) NULL,
  DataLogin DATETIME NULL,
  ModoLogin VARCHAR(20) NULL,
  DataLogout DATETIME NULL,
  ModoLogout VARCHAR(20) NULL,
  Tag1 VARCHAR(100) NULL,
  Tag2 VARCHAR(100) NULL,
  Tag3 VARCHAR(100) NULL,
  NomeComputador VARCHAR(100) NULL,
  EnderecoIP VARCHAR(50) NULL,
  SessionId INT NULL,
  DesktopFolder VARCHAR(260) NULL,
  DocumentsFolder VARCHAR(260) NULL,
  DownloadsFolder VARCHAR(260) NULL,
  CodigoCliente INT NULL
);
