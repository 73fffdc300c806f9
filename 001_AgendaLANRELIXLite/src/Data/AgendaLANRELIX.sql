CREATE TABLE Contatos (
	Codigo INTEGER NOT NULL PRIMARY KEY,
	Nome VARCHAR(100) NOT NULL,
	Telefone VARCHAR(100),
	Email VARCHAR(100),
	Tipo BYTE,
	CNPJCPF VARCHAR(20),
	IERG VARCHAR(20),
	DataNascimento DATETIME,
	Endereco VARCHAR(100),
	Numero VARCHAR(10),
	Cidade VARCHAR(50),
	Bairro VARCHAR(50),
	UF VARCHAR(2),
	CEP VARCHAR(9),
	Site VARCHAR(100),
	Observacoes MEMO
);

CREATE TABLE Sistema (
	Codigo BYTE NOT NULL PRIMARY KEY,
	Nome VARCHAR(50) NOT NULL,
	Version_Major VARCHAR(10),
	Version_Minor VARCHAR(10),
	Version_Revision VARCHAR(10),
	Developer VARCHAR(50),
	Registro VARCHAR(50)
);

INSERT INTO Sistema VALUES (1, 'AgendaLANRELIX Lite', '5', '0', '1', 'LANRELIX', '');
