-- Tables of a condominium's own database (empresas.bancodedados, z:\condominioNN.mdb) under the Jet stand-in.
CREATE TABLE tbcliente (idcliente TEXT, tipocad TEXT, siglaestado TEXT, cnpjcpf TEXT, nome TEXT COLLATE NOCASE, tipopessoa TEXT, endereco TEXT, bairro TEXT, cep TEXT, cidade TEXT, email TEXT, btributo TEXT, ativo TEXT);
CREATE TABLE tbdados (idcliente TEXT);
CREATE TABLE tbdadosaux (idcliente TEXT);
CREATE TABLE pagamento (pagamento DATETIME, ccusto TEXT, numerotitulo TEXT, obs TEXT, valor MONEY, cheque TEXT);
