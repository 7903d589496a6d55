-- RePro.db3: schema and the rows the program needs to start. The build makes RePro.db3 from this file.
-- usuarios.senha = lower-hex MD5("<password>|<strMySysPassword>"); initial passwords: admin/admin, user/user.
-- configuracoes.conn.senha = ClsCrypto.Cifra("") with key version 1.01.
CREATE TABLE configuracoes (nome TEXT PRIMARY KEY, valor TEXT);
CREATE TABLE usuarios (usuario TEXT PRIMARY KEY, senha TEXT, nivel INTEGER NOT NULL);
CREATE TABLE ufs (cod_uf TEXT PRIMARY KEY, uf TEXT, descricao TEXT);
CREATE TABLE webservices (cod_uf TEXT, tp_amb INTEGER, servico TEXT, url TEXT, PRIMARY KEY (cod_uf, tp_amb, servico));
CREATE TABLE templates (id_template INTEGER PRIMARY KEY, template TEXT UNIQUE);
CREATE TABLE templates_itens (id TEXT, id_template INTEGER NOT NULL, nome TEXT, path TEXT, pai TEXT, elem TEXT, tipo TEXT, ocor TEXT, tam TEXT, dec TEXT);
CREATE TABLE chaves (id_chave INTEGER PRIMARY KEY AUTOINCREMENT, id_template INTEGER, nome_chave TEXT, obs TEXT, mod11 TEXT, nome_elemento_dv TEXT);
CREATE TABLE chaves_itens (id_chave INTEGER, ordem TEXT, id_template_item TEXT, nome TEXT, tipo TEXT, mascara TEXT);
CREATE TABLE replacer (char_orig TEXT PRIMARY KEY, char_dest TEXT);
CREATE TABLE variaveis (nome_variavel TEXT PRIMARY KEY, valor TEXT NOT NULL, descricao TEXT NOT NULL, tipo TEXT NOT NULL, mascara TEXT);
CREATE TABLE gatilhos (id_gatilho INTEGER PRIMARY KEY AUTOINCREMENT, nome_gatilho TEXT, tipo TEXT, descricao TEXT, consulta_sql TEXT,
                       on_create_error TEXT, on_sign_error TEXT, on_validate_error TEXT, on_send TEXT, on_send_error TEXT,
                       on_receive TEXT, on_protocol_error TEXT, embedding TEXT);
CREATE TABLE danfes (modelo TEXT PRIMARY KEY, descricao TEXT, md5 TEXT, tipo TEXT);
CREATE TABLE funcoes (funcao TEXT, descricao TEXT);

INSERT INTO usuarios VALUES ('admin', '253f43770af9ed1a8c02706d4f6d13b0', 1);
INSERT INTO usuarios VALUES ('user', '8961d0b083d442c554e16f20572e3f74', 2);

INSERT INTO configuracoes VALUES ('conn.tipo', 'ODBC');
INSERT INTO configuracoes VALUES ('conn.string', 'Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=repro;Uid=repro;Pwd=[DB.Password]');
INSERT INTO configuracoes VALUES ('conn.senha', '1fYOVJuFy70=');
INSERT INTO configuracoes VALUES ('conn.alarme', '');
INSERT INTO configuracoes VALUES ('conn.enviaremail', 'N');
INSERT INTO configuracoes VALUES ('conn.email', '');
INSERT INTO configuracoes VALUES ('certificado.nome', '');
INSERT INTO configuracoes VALUES ('certificado.validade', '');
INSERT INTO configuracoes VALUES ('nfe.timer', '10000');
INSERT INTO configuracoes VALUES ('nfe.cuf', '35');
INSERT INTO configuracoes VALUES ('nfe.cufws', '35');
INSERT INTO configuracoes VALUES ('nfe.tpamb', '2');
INSERT INTO configuracoes VALUES ('nfe.namespace', 'http://www.portalfiscal.inf.br/nfe');
INSERT INTO configuracoes VALUES ('nfe.ws.timeout', '120000');
INSERT INTO configuracoes VALUES ('nfe.danfe.tpimp', '1');
INSERT INTO configuracoes VALUES ('nfe.danfe.modelo', '');
INSERT INTO configuracoes VALUES ('nfe.danfe.logotipo', '');
INSERT INTO configuracoes VALUES ('nfe.danfe.impressora', '');
INSERT INTO configuracoes VALUES ('nfe.danfe.copias', '1');
INSERT INTO configuracoes VALUES ('nfe.danfe.margens', '0x0x0x0');
INSERT INTO configuracoes VALUES ('caminhos.repositorio', '');
INSERT INTO configuracoes VALUES ('caminhos.protocolos', '');
INSERT INTO configuracoes VALUES ('caminhos.schemas', '');
INSERT INTO configuracoes VALUES ('tcp.ip', '');
INSERT INTO configuracoes VALUES ('tcp.port', '0');
INSERT INTO configuracoes VALUES ('mail.smtp', '');
INSERT INTO configuracoes VALUES ('mail.port', '25');
INSERT INTO configuracoes VALUES ('mail.ssl', 'N');
INSERT INTO configuracoes VALUES ('mail.html', 'N');
INSERT INTO configuracoes VALUES ('mail.login.username', '');
INSERT INTO configuracoes VALUES ('mail.login.password', '');
INSERT INTO configuracoes VALUES ('mail.nfe.subject', '{mail.subject}');
INSERT INTO configuracoes VALUES ('mail.nfe.body.text', '{mail.body}');
INSERT INTO configuracoes VALUES ('mail.nfe.body.html', '{mail.body}');

INSERT INTO gatilhos (nome_gatilho, tipo, descricao, consulta_sql) VALUES ('MainTrigger', 'sys', 'Gatilho mestre', 'SELECT ''{NFeStatus}'' AS "{trigger}" WHERE 1=0');

INSERT INTO ufs VALUES ('11', 'RO', 'Rondônia');
INSERT INTO ufs VALUES ('12', 'AC', 'Acre');
INSERT INTO ufs VALUES ('13', 'AM', 'Amazonas');
INSERT INTO ufs VALUES ('14', 'RR', 'Roraima');
INSERT INTO ufs VALUES ('15', 'PA', 'Pará');
INSERT INTO ufs VALUES ('16', 'AP', 'Amapá');
INSERT INTO ufs VALUES ('17', 'TO', 'Tocantins');
INSERT INTO ufs VALUES ('21', 'MA', 'Maranhão');
INSERT INTO ufs VALUES ('22', 'PI', 'Piauí');
INSERT INTO ufs VALUES ('23', 'CE', 'Ceará');
INSERT INTO ufs VALUES ('24', 'RN', 'Rio Grande do Norte');
INSERT INTO ufs VALUES ('25', 'PB', 'Paraíba');
INSERT INTO ufs VALUES ('26', 'PE', 'Pernambuco');
INSERT INTO ufs VALUES ('27', 'AL', 'Alagoas');
INSERT INTO ufs VALUES ('28', 'SE', 'Sergipe');
INSERT INTO ufs VALUES ('29', 'BA', 'Bahia');
INSERT INTO ufs VALUES ('31', 'MG', 'Minas Gerais');
INSERT INTO ufs VALUES ('32', 'ES', 'Espírito Santo');
INSERT INTO ufs VALUES ('33', 'RJ', 'Rio de Janeiro');
INSERT INTO ufs VALUES ('35', 'SP', 'São Paulo');
INSERT INTO ufs VALUES ('41', 'PR', 'Paraná');
INSERT INTO ufs VALUES ('42', 'SC', 'Santa Catarina');
INSERT INTO ufs VALUES ('43', 'RS', 'Rio Grande do Sul');
INSERT INTO ufs VALUES ('50', 'MS', 'Mato Grosso do Sul');
INSERT INTO ufs VALUES ('51', 'MT', 'Mato Grosso');
INSERT INTO ufs VALUES ('52', 'GO', 'Goiás');
INSERT INTO ufs VALUES ('53', 'DF', 'Distrito Federal');
