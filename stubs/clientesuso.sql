-- Stand-in for the vendor's licence and directory server: the database that
-- FuncoesGerais.StrConexaoclientesuso reaches through CONEXAO0..CONEXAO3 of Carbon.exe.config.
-- Its tables are laid out as Clientesuso.vb, Dadosconfiguracoes.vb, Dadosclientes.vb, FrmAtivarUso,
-- FrmBoasVindas and FrmSobre read and write them, and it holds NO ROWS, so it always refuses:
-- a CNPJ lookup finds nothing ("INEXISTENTE"), activation finds no free database, the MASTER
-- login finds no password. Nothing in the project adds a row that grants use.
-- db/setup loads it into the database `clientesuso`. It names no database itself.

-- One row for each hosted customer database (none here).
CREATE TABLE IF NOT EXISTS clientesuso (
  codigo INT NOT NULL PRIMARY KEY,
  datacadastro VARCHAR(255),
  cnpj VARCHAR(255),
  razaosocial VARCHAR(255),
  nomebase VARCHAR(255),
  servidor VARCHAR(255),
  usuario VARCHAR(255),
  senha VARCHAR(255),
  tipouso INT,
  codservico VARCHAR(255),
  permiteativacao INT,
  mensagem TEXT,
  qtd VARCHAR(255),
  tipobase INT
);

-- The vendor's register of its customers: the same 53 columns as clientes in db/carbon.sql.
CREATE TABLE IF NOT EXISTS clientes (
  codigo INT NOT NULL PRIMARY KEY,
  razaosocial VARCHAR(255),
  cnpj VARCHAR(255),
  datacadastro VARCHAR(255),
  tipopessoa INT,
  ativo INT,
  fantasia VARCHAR(255),
  ie VARCHAR(255),
  im VARCHAR(255),
  responsavel VARCHAR(255),
  codexterno VARCHAR(255),
  cep VARCHAR(255),
  estado VARCHAR(255),
  logradouro VARCHAR(255),
  numero VARCHAR(255),
  complemento VARCHAR(255),
  bairro VARCHAR(255),
  municipio VARCHAR(255),
  codmunicipio VARCHAR(255),
  cep1 VARCHAR(255),
  estado1 VARCHAR(255),
  logradouro1 VARCHAR(255),
  numero1 VARCHAR(255),
  complemento1 VARCHAR(255),
  bairro1 VARCHAR(255),
  municipio1 VARCHAR(255),
  codmunicipio1 VARCHAR(255),
  tel VARCHAR(255),
  tel1 VARCHAR(255),
  tel2 VARCHAR(255),
  tel3 VARCHAR(255),
  email2 VARCHAR(255),
  email1 VARCHAR(255),
  email VARCHAR(255),
  fundacao VARCHAR(255),
  suframa VARCHAR(255),
  pais VARCHAR(255),
  codpais VARCHAR(255),
  banco VARCHAR(255),
  codbanco VARCHAR(255),
  agencia VARCHAR(255),
  conta VARCHAR(255),
  operacao VARCHAR(255),
  limcred VARCHAR(255),
  bloqueado INT,
  obs TEXT,
  emiterps INT,
  codempresa VARCHAR(255),
  codrevendedor VARCHAR(255),
  grupo VARCHAR(255),
  site VARCHAR(255),
  acessolivre INT,
  impressaodigital MEDIUMTEXT
);

-- The server's parameters (codigo 3 new database's tables, 4 its first rows, 11 update link,
-- 12 price for each employee, 13 version), written by FrmSobre.
CREATE TABLE IF NOT EXISTS parametros (
  codigo VARCHAR(50) NOT NULL PRIMARY KEY,
  linkupdate LONGTEXT,
  versao VARCHAR(255)
);

-- Each customer's config.ini, kept by CNPJ.
CREATE TABLE IF NOT EXISTS configuracoes (
  cnpj VARCHAR(255),
  arquivo LONGBLOB,
  UNIQUE KEY (cnpj)
);
