-- The client database of the engine's tests (PostgreSQL): NF-e headers, their items and the
-- columns the phase SQL writes back.
DROP TABLE IF EXISTS nfe_itens, nfe, pedidos;
CREATE TABLE nfe (numero int PRIMARY KEY, serie int, emissao date, tpamb int, emit_cnpj varchar(14), dest_cnpj varchar(14),
                  dest_nome varchar(60), situacao varchar(3), erro_cod varchar(10), erro_msg text, xpath text, ramo varchar(10),
                  recibo varchar(15), chave varchar(44), protocolo text);
CREATE TABLE nfe_itens (numero int, item int, cprod varchar(20), xprod varchar(60), qcom numeric(15,4), vuncom numeric(15,4), vprod numeric(15,2));
-- one row per request job of the tries: the trigger name and the values its SQL reads
CREATE TABLE pedidos (gatilho varchar(30), chave varchar(44), protocolo varchar(15), recibo varchar(15), numero int, uf varchar(2) DEFAULT 'SP', retorno text);
INSERT INTO nfe (numero, serie, emissao, tpamb, emit_cnpj, dest_cnpj, dest_nome, situacao) VALUES
  (101, 1, '2026-12-01', 2, '11222333000181', '99888777000166', 'Cliente Um Ltda', 'P'),
  (102, 1, '2026-12-02', 2, '11222333000181', '55444333000122', 'Cliente Dois S/A', 'P');
INSERT INTO nfe_itens VALUES (101, 1, 'A1', 'Parafuso', 10, 0.5, 5), (101, 2, 'B2', 'Porca', 4, 0.25, 1),
  (102, 1, 'C3', 'Arruela', 100, 0.1, 10), (102, 2, 'D4', 'Prego', 2, 1.5, 3);
