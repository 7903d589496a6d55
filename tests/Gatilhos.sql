-- The triggers of the engine's tests (RePro.db3): the client's SQL of each job and its phase SQL.
INSERT INTO variaveis VALUES ('numero', '0', 'Número da NF-e', 'STR', ''), ('chave', '', 'Chave da NF-e', 'STR', ''), ('recibo', '', 'Recibo do lote', 'STR', '');
UPDATE gatilhos SET consulta_sql = 'SELECT gatilho AS "{trigger}", numero AS "{@numero}", chave AS "{@chave}", recibo AS "{@recibo}" FROM (
  SELECT ''{NFeDados}'' AS gatilho, numero, '''' AS chave, '''' AS recibo FROM nfe WHERE situacao = ''P''
  UNION ALL SELECT gatilho, numero, chave, recibo FROM pedidos) t ORDER BY numero, gatilho' WHERE nome_gatilho = 'MainTrigger';
UPDATE gatilhos SET consulta_sql = 'SELECT '''' AS "{/NFe}", ''http://www.portalfiscal.inf.br/nfe'' AS "{/NFe/xmlns}", '''' AS "{/NFe/infNFe}",
  ''2.00'' AS "{/NFe/infNFe/versao}", ''NFe{?ChaveNFe?}'' AS "{/NFe/infNFe/Id}", '''' AS "{/NFe/infNFe/ide}",
  35 AS "{/NFe/infNFe/ide/cUF}", n.numero * 7 AS "{/NFe/infNFe/ide/cNF}", ''Venda de mercadoria'' AS "{/NFe/infNFe/ide/natOp}",
  0 AS "{/NFe/infNFe/ide/indPag}", 55 AS "{/NFe/infNFe/ide/mod}", n.serie AS "{/NFe/infNFe/ide/serie}", n.numero AS "{/NFe/infNFe/ide/nNF}",
  n.emissao AS "{/NFe/infNFe/ide/dEmi}", 1 AS "{/NFe/infNFe/ide/tpNF}", 3550308 AS "{/NFe/infNFe/ide/cMunFG}", 1 AS "{/NFe/infNFe/ide/tpImp}",
  1 AS "{/NFe/infNFe/ide/tpEmis}", 0 AS "{/NFe/infNFe/ide/cDV}", n.tpamb AS "{/NFe/infNFe/ide/tpAmb}", 1 AS "{/NFe/infNFe/ide/finNFe}",
  0 AS "{/NFe/infNFe/ide/procEmi}", '''' AS "{/NFe/infNFe/ide/verProc}",
  '''' AS "{/NFe/infNFe/emit}", n.emit_cnpj AS "{/NFe/infNFe/emit/CNPJ}", ''Empresa Teste Ltda'' AS "{/NFe/infNFe/emit/xNome}",
  '''' AS "{/NFe/infNFe/emit/enderEmit}", ''Rua Um'' AS "{/NFe/infNFe/emit/enderEmit/xLgr}", ''10'' AS "{/NFe/infNFe/emit/enderEmit/nro}",
  ''Centro'' AS "{/NFe/infNFe/emit/enderEmit/xBairro}", 3550308 AS "{/NFe/infNFe/emit/enderEmit/cMun}", ''Sao Paulo'' AS "{/NFe/infNFe/emit/enderEmit/xMun}",
  ''SP'' AS "{/NFe/infNFe/emit/enderEmit/UF}", ''111222333444'' AS "{/NFe/infNFe/emit/IE}", 3 AS "{/NFe/infNFe/emit/CRT}",
  '''' AS "{/NFe/infNFe/dest}", n.dest_cnpj AS "{/NFe/infNFe/dest/CNPJ}", n.dest_nome AS "{/NFe/infNFe/dest/xNome}",
  '''' AS "{/NFe/infNFe/dest/enderDest}", ''Rua Dois'' AS "{/NFe/infNFe/dest/enderDest/xLgr}", ''20'' AS "{/NFe/infNFe/dest/enderDest/nro}",
  ''Bairro'' AS "{/NFe/infNFe/dest/enderDest/xBairro}", 3304557 AS "{/NFe/infNFe/dest/enderDest/cMun}", ''Rio de Janeiro'' AS "{/NFe/infNFe/dest/enderDest/xMun}",
  ''RJ'' AS "{/NFe/infNFe/dest/enderDest/UF}", ''ISENTO'' AS "{/NFe/infNFe/dest/IE}", ''NFeItens'' AS "{trigger}",
  '''' AS "{/NFe/infNFe/total}", '''' AS "{/NFe/infNFe/total/ICMSTot}", (SELECT sum(vprod) FROM nfe_itens i WHERE i.numero = n.numero) AS "{/NFe/infNFe/total/ICMSTot/vProd}",
  (SELECT sum(vprod) FROM nfe_itens i WHERE i.numero = n.numero) AS "{/NFe/infNFe/total/ICMSTot/vNF}"
  FROM nfe n WHERE n.numero = {@numero}',
  on_validate_error = 'UPDATE nfe SET situacao = ''E'', erro_cod = ''{err.cod}'', erro_msg = ''{err.msg}'', xpath = ''{/NFe/infNFe/dest/xNome}'' WHERE numero = {@numero}
repro.if(''{err.cod}'' = ''6'') UPDATE nfe SET ramo = ''schema'' WHERE numero = {@numero}
repro.if(else) UPDATE nfe SET ramo = ''outro'' WHERE numero = {@numero}',
  on_send = 'UPDATE nfe SET situacao = ''S'' WHERE numero = {@numero}',
  on_receive = 'UPDATE nfe SET recibo = ''{/retEnviNFe/infRec/nRec}'' WHERE numero = {@numero}',
  on_send_error = 'UPDATE nfe SET situacao = ''X'', erro_cod = ''{err.cod}'', erro_msg = ''{err.det}'' WHERE numero = {@numero}'
  WHERE nome_gatilho = 'NFeDados';
INSERT INTO gatilhos (nome_gatilho, tipo, descricao, consulta_sql) VALUES ('NFeItens', 'dyn', 'Itens da NF-e',
  'SELECT '''' AS "{/NFe/infNFe/det}", item AS "{/NFe/infNFe/det/nItem}", '''' AS "{/NFe/infNFe/det/prod}", cprod AS "{/NFe/infNFe/det/prod/cProd}",
  xprod AS "{/NFe/infNFe/det/prod/xProd}", 5102 AS "{/NFe/infNFe/det/prod/CFOP}", ''UN'' AS "{/NFe/infNFe/det/prod/uCom}",
  qcom AS "{/NFe/infNFe/det/prod/qCom}", vuncom AS "{/NFe/infNFe/det/prod/vUnCom}", vprod AS "{/NFe/infNFe/det/prod/vProd}"
  FROM nfe_itens WHERE numero = {@numero} ORDER BY item');
UPDATE gatilhos SET consulta_sql = 'SELECT '''' AS "{/cancNFe}", ''http://www.portalfiscal.inf.br/nfe'' AS "{/cancNFe/xmlns}", ''2.00'' AS "{/cancNFe/versao}",
  '''' AS "{/cancNFe/infCanc}", ''ID'' || chave AS "{/cancNFe/infCanc/Id}", 2 AS "{/cancNFe/infCanc/tpAmb}", ''CANCELAR'' AS "{/cancNFe/infCanc/xServ}",
  chave AS "{/cancNFe/infCanc/chNFe}", protocolo AS "{/cancNFe/infCanc/nProt}", ''Pedido cancelado pelo cliente'' AS "{/cancNFe/infCanc/xJust}"
  FROM pedidos WHERE gatilho = ''{NFeCancela}'' AND chave = ''{@chave}''',
  on_receive = 'UPDATE pedidos SET retorno = ''{/retCancNFe/infCanc/cStat}'' WHERE chave = ''{@chave}''' WHERE nome_gatilho = 'NFeCancela';
UPDATE gatilhos SET consulta_sql = 'SELECT '''' AS "{/inutNFe}", ''http://www.portalfiscal.inf.br/nfe'' AS "{/inutNFe/xmlns}", ''2.00'' AS "{/inutNFe/versao}",
  '''' AS "{/inutNFe/infInut}", ''ID{?IdInut?}'' AS "{/inutNFe/infInut/Id}", 2 AS "{/inutNFe/infInut/tpAmb}", ''INUTILIZAR'' AS "{/inutNFe/infInut/xServ}",
  35 AS "{/inutNFe/infInut/cUF}", 26 AS "{/inutNFe/infInut/ano}", ''11222333000181'' AS "{/inutNFe/infInut/CNPJ}", 55 AS "{/inutNFe/infInut/mod}",
  1 AS "{/inutNFe/infInut/serie}", numero AS "{/inutNFe/infInut/nNFIni}", numero + 4 AS "{/inutNFe/infInut/nNFFin}",
  ''Falha na numeracao do sistema'' AS "{/inutNFe/infInut/xJust}" FROM pedidos WHERE gatilho = ''{NFeInutiliza}'' AND numero = {@numero}' WHERE nome_gatilho = 'NFeInutiliza';
UPDATE gatilhos SET consulta_sql = 'SELECT '''' AS "{/evento}", ''http://www.portalfiscal.inf.br/nfe'' AS "{/evento/xmlns}", ''1.00'' AS "{/evento/versao}",
  '''' AS "{/evento/infEvento}", ''ID{?IdEvento?}'' AS "{/evento/infEvento/Id}", 35 AS "{/evento/infEvento/cOrgao}", 2 AS "{/evento/infEvento/tpAmb}",
  ''11222333000181'' AS "{/evento/infEvento/CNPJ}", chave AS "{/evento/infEvento/chNFe}", now() AS "{/evento/infEvento/dhEvento}",
  110110 AS "{/evento/infEvento/tpEvento}", 1 AS "{/evento/infEvento/nSeqEvento}", ''1.00'' AS "{/evento/infEvento/verEvento}",
  '''' AS "{/evento/infEvento/detEvento}", ''1.00'' AS "{/evento/infEvento/detEvento/versao}", ''Carta de Correcao'' AS "{/evento/infEvento/detEvento/descEvento}",
  ''Corrige o endereco do destinatario'' AS "{/evento/infEvento/detEvento/xCorrecao}", ''A Carta de Correcao e disciplinada pelo Ajuste SINIEF'' AS "{/evento/infEvento/detEvento/xCondUso}"
  FROM pedidos WHERE gatilho = ''{NFeRecepcaoEvento}'' AND chave = ''{@chave}''' WHERE nome_gatilho = 'NFeRecepcaoEvento';
UPDATE gatilhos SET consulta_sql = 'SELECT '''' AS "{/consStatServ}", ''http://www.portalfiscal.inf.br/nfe'' AS "{/consStatServ/xmlns}", ''2.00'' AS "{/consStatServ/versao}",
  2 AS "{/consStatServ/tpAmb}", 35 AS "{/consStatServ/cUF}", ''STATUS'' AS "{/consStatServ/xServ}" FROM pedidos WHERE gatilho = ''{NFeStatus}''',
  on_receive = 'INSERT INTO pedidos (gatilho, retorno) VALUES (''status'', ''{/retConsStatServ/cStat}'')' WHERE nome_gatilho = 'NFeStatus';
UPDATE gatilhos SET consulta_sql = 'SELECT '''' AS "{/consSitNFe}", ''http://www.portalfiscal.inf.br/nfe'' AS "{/consSitNFe/xmlns}", ''2.00'' AS "{/consSitNFe/versao}",
  2 AS "{/consSitNFe/tpAmb}", ''CONSULTAR'' AS "{/consSitNFe/xServ}", chave AS "{/consSitNFe/chNFe}"
  FROM pedidos WHERE gatilho IN (''{NFeConsultaChave}'', ''{NFeConsultaChaveExterna}'') AND chave = ''{@chave}''',
  on_receive = 'UPDATE pedidos SET retorno = ''{/retConsSitNFe/cStat}'' WHERE chave = ''{@chave}''' WHERE nome_gatilho IN ('NFeConsultaChave', 'NFeConsultaChaveExterna');
UPDATE gatilhos SET consulta_sql = 'SELECT '''' AS "{/ConsCad}", ''http://www.portalfiscal.inf.br/nfe'' AS "{/ConsCad/xmlns}", ''2.00'' AS "{/ConsCad/versao}",
  '''' AS "{/ConsCad/infCons}", ''CONS-CAD'' AS "{/ConsCad/infCons/xServ}", uf AS "{/ConsCad/infCons/UF}", chave AS "{/ConsCad/infCons/CNPJ}"
  FROM pedidos WHERE gatilho = ''{NFeConsultaCadastro}'' AND chave = ''{@chave}''',
  on_receive = 'UPDATE pedidos SET retorno = ''{/retConsCad/infCons/cStat}'' WHERE chave = ''{@chave}''',
  on_send_error = 'UPDATE pedidos SET retorno = ''{err.cod}|{err.det}'' WHERE chave = ''{@chave}''' WHERE nome_gatilho = 'NFeConsultaCadastro';
UPDATE gatilhos SET consulta_sql = 'SELECT '''' AS "{/consReciNFe}", ''http://www.portalfiscal.inf.br/nfe'' AS "{/consReciNFe/xmlns}", ''2.00'' AS "{/consReciNFe/versao}",
  2 AS "{/consReciNFe/tpAmb}", recibo AS "{/consReciNFe/nRec}" FROM pedidos WHERE gatilho = ''{NFeConsulta}'' AND recibo = ''{@recibo}''',
  on_receive = 'UPDATE nfe SET situacao = ''{/retConsReciNFe/protNFe/infProt/cStat}'', chave = ''{/retConsReciNFe/protNFe/infProt/chNFe}'', protocolo = ''{protocolo}'' WHERE recibo = ''{@recibo}''' WHERE nome_gatilho = 'NFeConsulta';
UPDATE gatilhos SET on_receive = 'UPDATE pedidos SET retorno = ''{/retEnvEvento/retEvento/infEvento/cStat}'' WHERE chave = ''{@chave}''' WHERE nome_gatilho = 'NFeRecepcaoEvento';
UPDATE gatilhos SET consulta_sql = 'SELECT ''Nota '' || protocolo AS "{mail.subject}", ''Obrigado pela compra.'' AS "{mail.body}", ''repro@localhost'' AS "{mail.from.mail}",
  ''RePro'' AS "{mail.from.Name}", ''cliente@localhost'' AS "{mail.to}", NULL AS "{mail.cc}", '''' AS "{mail.bcc}", protocolo AS "{mail.numero.protocolo}",
  ''XML;PDF'' AS "{mail.tipo.anexo}" FROM pedidos WHERE gatilho = ''{EnviarEmail}''',
  on_send = 'UPDATE pedidos SET retorno = ''enviado'' WHERE protocolo IS NOT NULL',
  on_send_error = 'UPDATE pedidos SET retorno = ''{err.cod}|{err.det}'' WHERE protocolo IS NOT NULL' WHERE nome_gatilho = 'EnviarEmail';
