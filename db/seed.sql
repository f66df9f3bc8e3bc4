-- The plainest rows that log in and let each program's jobs run.
DELIMITER /

insert ignore into sist_empresa (empresa, filial, razao_social, fantasia, cnpj, cidade)
values (1, 1, 'Belvebex Tecnologia Ltda', 'Belvebex', '00000000000191', 4106902)
/

insert ignore into sist_usuario (codigo, login, nome_usuario, senha, email, empresa, filial, ativo)
values (1, 'ADMIN', 'Administrador', 'admin', 'admin@localhost', 1, 1, 'S')
/

insert ignore into sist_colunas (campo, titulo) values ('FANTASIA', 'Nome Fantasia')
/

-- Parameter 920 (company 1): ImportaXmlNFe stores the lot fields (RASTRO) of the NF-e it loads.
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 0, 920, 'S')
/

-- The plainest rows that fill each lookup list of ComboBelvebex for company 1, branch 1.
insert ignore into enge_produto_cor (empresa, cor, descricao, ativo) values (1, 'AZ', 'Azul', 'S')
/
insert ignore into enge_produto_cor (empresa, cor, descricao, ativo) values (1, 'BR', 'Branco', 'S')
/
insert ignore into enge_produto_marca (empresa, codigo, descricao) values (1, 1, 'Marca Própria')
/
insert ignore into sist_unidade (unidade, nome) values ('UN', 'Unidade')
/
insert ignore into sist_unidade (unidade, nome) values ('KG', 'Quilograma')
/
insert ignore into enge_produto_classif (empresa, classificacao, descricao) values (1, 'A', 'Primeira')
/
insert ignore into enge_produto_tipo (codigo, descricao) values (1, 'Acabado')
/
insert ignore into enge_produto_tipo (codigo, descricao) values (2, 'Matéria-prima')
/
insert ignore into esto_tipo (estoque, nome, permite_movto) values (1, 'Almoxarifado', 'S')
/
insert ignore into esto_tipo (estoque, nome, permite_movto) values (99, 'Bloqueado', 'N')
/
insert ignore into esto_operacao (codigo, nome, tipo_movto, permitir_movto_usuario) values (1, 'Entrada', 'E', 'S')
/
insert ignore into esto_operacao (codigo, nome, tipo_movto, permitir_movto_usuario) values (2, 'Saída', 'S', 'S')
/
insert ignore into rhum_setor (empresa, codigo, descricao) values (1, 1, 'Produção')
/
insert ignore into admm_familia_produto (empresa, codigo, nome) values (1, 1, 'Revestimentos')
/
insert ignore into admm_grupo (empresa, codigo, nome) values (1, '1', 'Pisos')
/
insert ignore into admm_sub_grupo (empresa, grupo, sub_grupo, nome) values (1, '1', '10', 'Cerâmicos')
/
insert ignore into enge_colecao (codigo, nome) values (1, 'Verão')
/
insert ignore into enge_linha (colecao, linha, descricao) values (1, 1, 'Praia')
/
insert ignore into cust_plano_contas (empresa, codigo, titulo, conta_pai, nivel) values (1, 1, 'Despesas', null, 1)
/
insert ignore into cust_plano_contas (empresa, codigo, titulo, conta_pai, nivel) values (1, 11, 'Energia', 1, 2)
/
insert ignore into fisc_classif_fiscal (codigo, descricao, reduzido) values ('6907.21.00', 'Ladrilhos cerâmicos', '1')
/
insert ignore into fisc_classif_fiscal (codigo, descricao, reduzido) values ('6907', 'Capítulo', null)
/
insert ignore into fisc_classif_fiscal_extipi (classif_fiscal, codigo_ex, descricao) values ('6907.21.00', '01', 'Ex 01')
/
insert ignore into enge_material_tipo (empresa, codigo, descricao, dureza) values (1, 1, 'Aço 1045', '58 HRC')
/
insert ignore into cont_niveis (empresa, nivel, tamanho) values (1, 1, 1)
/
insert ignore into cont_niveis (empresa, nivel, tamanho) values (1, 2, 2)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel) values (1, 1, 'Ativo', 1)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel) values (1, 101, 'Caixa', 2)
/
insert ignore into crec_cobranca (codigo, nome) values (1, 'Carteira')
/
insert ignore into cont_historico_contabil (empresa, codigo, descricao) values (1, 1, 'Pagamento de fornecedor')
/
insert ignore into esto_pilha (empresa, filial, pilha, descricao, rua, prateleira) values (1, 1, 1, 'Pilha 1', 'A', '3')
/
insert ignore into enge_grau_dificuldade (codigo, descricao) values (1, 'Fácil')
/
insert ignore into enge_produto_genero (codigo, descricao) values ('00', 'Serviço')
/
insert ignore into fisc_nat_operacao (codigo, sequencial, descricao, tipo_nota) values (5101, 1, 'Venda', 1)
/
insert ignore into crec_titulo_situacao (codigo, nome) values (1, 'Aberto')
/
insert ignore into crec_titulo_situacao (codigo, nome) values (2, 'Liquidado')
/
insert ignore into sist_grupo_economico (codigo, descricao) values (1, 'Grupo Sul')
/
insert ignore into sist_estado (codigo, descricao, sigla) values (41, 'Paraná', 'PR')
/
insert ignore into sist_cidade (codigo, descricao, estado) values (4106902, 'Curitiba', 41)
/
insert ignore into fisc_atividade_municipal (municipio, codigo, descricao) values (4106902, '0107', 'Suporte técnico')
/
insert ignore into sist_correntista (codigo, nome, cidade) values (10, 'Cliente Teste', 4106902)
/
insert ignore into sist_correntista (codigo, nome, cidade) values (20, 'Transportes Teste', 4106902)
/
insert ignore into sist_correntista (codigo, nome, cidade, baixa) values (30, 'Correntista Baixado', 4106902, sysdate)
/
insert ignore into sist_correntista (codigo, nome, cidade, ddd_fone, fone) values (40, 'Vendedor Teste', 4106902, 41, '3333-0040')
/
insert ignore into sist_correntista (codigo, nome, cidade, ddd_fone, fone) values (50, 'Supervisor Teste', 4106902, 41, '3333-0050')
/
insert ignore into sist_correntista_empresa (correntista, empresa) values (50, 1)
/
insert ignore into coml_cliente (codigo) values (10)
/
insert ignore into coml_cliente (codigo, baixa) values (30, sysdate)
/
insert ignore into cpag_fornecedor (codigo, tipo) values (20, 0)
/
insert ignore into cpag_fornecedor (codigo, tipo) values (10, 1)
/
insert ignore into coml_repres (codigo, tipo) values (40, 'R')
/
insert ignore into coml_repres (codigo, tipo) values (50, 'S')
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao) values (1, 1, 1, 10, 40, sysdate - interval 10 day)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao) values (1, 1, 2, 10, 50, sysdate - interval 40 day)
/
insert ignore into cust_produto_venda_mestre (empresa, filial, tabela, nome) values (1, 1, 5, 'Atacado')
/
insert ignore into cust_produto_venda_mestre (empresa, filial, tabela, nome, data_baixa) values (1, 1, 6, 'Antiga', sysdate)
/
insert ignore into enge_maquina (empresa, codigo, descricao) values (1, 1, 'Prensa')
/
insert ignore into cont_banco (codigo, descricao) values (1, 'Banco do Brasil')
/
insert ignore into cont_banco (codigo, descricao) values (341, 'Itaú')
/
insert ignore into cpag_tipo_fornecedor (codigo, descricao) values (1, 'Matéria-prima')
/
insert ignore into cpag_modalidade_fornecedor (codigo, descricao) values (1, 'Nacional')
/
insert ignore into coml_condicoes_pagto (empresa, codigo, descricao, tipo_baixa) values (1, 1, 'À vista', 1)
/
insert ignore into cpag_veiculo (placa, nome_motorista) values ('ABC1234', 'José')
/
insert ignore into coml_regiao (regiao, nome) values (1, 'Sul')
/
insert ignore into cont_banco_layout_padrao (banco, tipo, campo, descricao, tipo_conteudo, tamanho) values (341, 1, 'NOSSONUM', 'Nosso número', 'N', 8)
/
insert ignore into crec_tipo_movto_retorno (cnb, codigo, nome) values (341, 2, 'Entrada confirmada')
/
insert ignore into sist_tipo_negocio (codigo, descricao) values (1, 'Indústria')
/
insert ignore into cont_conta_banco (empresa, filial, codigo, nome, cnb) values (1, 1, 1, 'Caixa', 0)
/
insert ignore into cont_conta_banco (empresa, filial, codigo, nome, cnb) values (1, 1, 2, 'Itaú Movimento', 341)
/
insert ignore into sist_moeda (codigo, sigla) values (1, 'R$')
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, familia_produto, grupo) values (1, 'M1', 'Piso', 'V', 1, '1')
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, familia_produto, grupo) values (1, 'M2', 'Argila', 'A', 1, null)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto) values (1, 'M3', 'Instalação', 'S')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '1001', 'M1', 'Piso 60x60')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '1002', 'M1', 'Piso 45x45')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '2001', 'M2', 'Argila vermelha')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '3001', 'M3', 'Assentamento')
/
insert ignore into cust_produto_venda (empresa, filial, codigo_tabela, produto, valor_liquido) values (1, 0, 0, '1001', 1234.5)
/
delete from atualizacao.tabela_erros where codigo = 1
/
insert ignore into atualizacao.tabela_erros (codigo, descricao) values (1, 'XML sem protocolo')
/

-- 001_WindowsFormsApplication1 (places): a country, a state with one tax code, a zone, a city, a
-- street and a district to list, edit and link.
insert ignore into sist_pais (codigo, sigla, codigo_siscomex, descricao) values (1058, 'BR', 1058, 'Brasil')
/
insert ignore into sist_estado (codigo, pais, descricao, sigla, perc_icms, desconto, perc_icms_entrada, codigo_ibge, retem_st)
values (35, 1058, 'São Paulo', 'SP', 18, 0, 12, 35, 'N')
/
insert ignore into coml_regiao (regiao, nome) values ('SE', 'Sudeste')
/
insert ignore into sist_cidade (codigo, descricao, estado, ibge, regiao) values (3550308, 'São Paulo', 35, 3550308, 'SE')
/
insert ignore into sist_ruas (codigo, descricao) values (1, 'Rua Direita')
/
insert ignore into sist_bairro (codigo, descricao) values (1, 'Centro')
/
insert ignore into fisc_nat_operacao (codigo, sequencial, descricao, tipo_nota) values (5102, 1, 'Venda de mercadoria', 1)
/

-- 002_02259 (meter readings): the folder of the counter files (parameter 1057, beside the
-- program) and one leased printer (serial SER001) on contract 10 of customer 500.
insert ignore into sist_parametro (campo, descricao, valor_padrao) values (1057, 'Pasta dos arquivos de leitura de impressão', 'leituras')
/
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 0, 1057, 'leituras')
/
insert ignore into coml_contrato_locacao (empresa, filial, codigo, cliente, cliente_faturar, unificar_contrato, contrato_unificado)
values (1, 1, 10, 500, 500, 0, 'N')
/
insert ignore into coml_contrato_locacao_itens (empresa, filial, contrato, sequencial, produto, setor, suporte, serie, cont_pt, cont_color, tipo_contrato, situacao)
values (1, 1, 10, 1, 'IMP01', 'Financeiro', 'SUP01', 'SER001', 1000, 200, 0, 0)
/

-- 003_02263 (trips): a driver (supplier 700, account 3), a truck, the bank account advances leave
-- from (61), the driver voucher account (parameter 55 = 62), a cost account, an open receivable title
-- of customer 500, and an authorised manifest with one order item. User 1 may reopen trips
-- (user parameter 111).
insert ignore into sist_correntista (codigo, nome, nome_fantasia, cidade) values (500, 'Cliente Exemplo Ltda', 'Cliente Exemplo', 3550308)
/
insert ignore into sist_correntista (codigo, nome, nome_fantasia, cidade) values (700, 'João Motorista', 'João', 3550308)
/
insert ignore into coml_cliente (codigo) values (500)
/
insert ignore into cpag_fornecedor (codigo, tipo, conta) values (700, 0, 3)
/
insert ignore into fro_veiculo (empresa, filial, placa, descricao) values (1, 1, 'ABC1234', 'Caminhão')
/
insert ignore into cont_conta_banco (empresa, filial, codigo, nome, ativo) values (1, 1, 61, 'Caixa de viagens', 'S')
/
insert ignore into cont_conta_banco (empresa, filial, codigo, nome, ativo) values (1, 1, 62, 'Vales de motorista', 'S')
/
insert ignore into cust_plano_contas (empresa, codigo, titulo) values (1, 404, 'Despesas de viagem')
/
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 55, '62')
/
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 1098, '404')
/
insert ignore into sist_parametro_usuario (usuario, campo, valor) values (1, 111, 'S')
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, situacao)
values (1, 1, '9001', sysdate, sysdate, 300, 300, 500, 0)
/
insert ignore into coml_romaneio (empresa, filial, romaneio, emissao, data_embarque, desc_volume, situacao)
values (1, 1, 77, sysdate, sysdate, 'Carga seca', 1)
/
insert ignore into coml_romaneio_pedido (empresa, filial, romaneio, filial_pedido, pedido) values (1, 1, 77, 1, 77)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente) values (1, 1, 77, 500)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, qtde) values (1, 1, 77, 'P1', 2)
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao, peso_bruto) values (1, 'P1', 'M1', 'Produto', 1.5)
/

-- 016 RoboBelvebex: the contract and licence key of this installation.
insert ignore into sist_solrotec (cnpj_contrato, chave) values ('00000000000191', 'BELVEBEX-LOCAL')
/

-- 043 Belvebex: the programs the main program starts. Type 4 is an executable beside Belvebex.exe,
-- started with -s"session" -pNNNN -eN -fN -uN; type 3 is a form of Belvebex.exe by class name.
-- 046's seed, loaded after this one, gives the administrator's profile (1) every program of the
-- table; the consulta profile (2) gets none of these.
insert ignore into sist_modulos_05 (codigo, descricao, sistema) values (3, 'Relatórios Gerenciais', 3)
/
insert ignore into sist_consulti_modulos (modulo) values (3)
/

insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2259, 'Leitura de Impressão', 3, 'P', 0, 4, '2259.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2263, 'Busca de Viagens', 3, 'C', 0, 4, '2263.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2334, 'Relatório de Vendas no Período', 3, 'R', 0, 4, '2334.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2389, 'Relatório de Produtos e Preço Venda', 3, 'R', 0, 4, '2389.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2417, 'Relatório de OS por Técnico', 3, 'R', 0, 4, '2417.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2433, 'Relatório de Follow-up', 3, 'R', 0, 4, '2433.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2434, 'Relatório de Comissão de Supervisor sobre o Faturamento', 3, 'R', 0, 4, '2434.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2480, 'Relatório de Vendas de CT-e no Período', 3, 'R', 0, 4, '2480.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2520, 'Relatório de Contratos', 3, 'R', 0, 4, '2520.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2581, 'Relatório de Giro Estoque Produção', 3, 'R', 0, 4, '2581.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (3000, 'NFe Dpec', 3, 'P', 0, 4, 'QuavoVex.exe', 'S')
/

-- 046 Belvebex: the rows that log in (admin/admin sees every program; consulta/consulta, of
-- profile 2, only the agenda), build the menus and let the main form's jobs run.
insert ignore into sist_perfil (codigo, descricao, data_criacao) values (1, 'Administrador', sysdate)
/
insert ignore into sist_perfil (codigo, descricao, data_criacao) values (2, 'Consulta', sysdate)
/

update sist_usuario set senha = f_senha_user('admin', 'E'), perfil_acesso = 1, permite_usar_sql = 'S', meuestilo = 1
 where codigo = 1
/
insert ignore into sist_usuario (codigo, login, nome_usuario, senha, email, empresa, filial, ativo, perfil_acesso, meuestilo)
values (2, 'consulta', 'Usuário de Consulta', f_senha_user('consulta', 'E'), 'consulta@localhost', 1, 1, 'S', 2, 1)
/

insert ignore into sist_empresa_usuario (usuario, empresa, filial) values (1, 1, 1)
/
insert ignore into sist_empresa_usuario (usuario, empresa, filial) values (2, 1, 1)
/

insert ignore into sist_consulti (telefone_suporte, tipo_negocio) values ('(41) 3000-0000', 1)
/

insert ignore into sist_modulos_05 (codigo, descricao, sistema) values (1, 'Sistema', 6)
/
insert ignore into sist_modulos_05 (codigo, descricao, sistema) values (2, 'Agenda', 1)
/
insert ignore into sist_consulti_modulos (modulo) values (1)
/
insert ignore into sist_consulti_modulos (modulo) values (2)
/

-- Type 3: a form of the program, by class name; types 1 and 2: Oracle Forms and Reports.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1585, 'Agenda corporativa', 2, 'P', 0, 3, 'Form1585', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2001, 'Controle de atualizações', 1, 'C', 0, 3, 'FormAtualizacoes', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2002, 'Histórico do chat', 1, 'C', 0, 3, 'FormChatLog', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (100, 'Cadastro de clientes', 1, 'P', 0, 1, 'fmb0100.fmx', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (101, 'Relação de clientes', 1, 'R', 0, 2, 'rel0101.rep', 'S')
/

insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (2, 1585, sysdate, 1)
/

insert ignore into sist_chat_privacidade (codigo, descricao) values (0, 'Visível para todos')
/
insert ignore into sist_chat_privacidade (codigo, descricao) values (3, 'Invisível')
/
insert ignore into sist_chat_local (local, nome) values (0, 'Matriz')
/
insert ignore into sist_chat_contatos (contato, apelido, local_destino, status, privacidade, data_cadastro)
values ('admin@localhost', 'Admin', 0, 0, 0, sysdate)
/
insert ignore into sist_chat_contatos (contato, apelido, local_destino, status, privacidade, data_cadastro)
values ('consulta@localhost', 'Consulta', 0, 0, 0, sysdate)
/

insert ignore into sist_feriado_calendario (codigo, descricao, data, tipo_feriado, cidade)
values (1, 'Confraternização Universal', to_date('01/01/2000', 'DD/MM/YYYY'), 'N', null)
/
insert ignore into sist_feriado_calendario (codigo, descricao, data, tipo_feriado, cidade)
values (2, 'Tiradentes', to_date('21/04/2000', 'DD/MM/YYYY'), 'N', null)
/

-- The logo the main form shows, from <PASTA_OBJETOS>\logomarcas\.
update sist_empresa set arquivo_logo = 'belvebex.png' where empresa = 1 and filial = 1
/

-- Rows for the DevExpress screen programs (2334, 2389, 2433, 2434, 2417, 2480, 2520, 2581) of
-- company 1, branch 1: a supervisor and a representative, two clients, products, this month's
-- sales notes (one cancelled). Codes start with the program number so they stay apart from other
-- parts' rows.
insert ignore into sist_estado (codigo, descricao, sigla) values (35, 'São Paulo', 'SP')
/
insert ignore into sist_cidade (codigo, descricao, estado) values (3550308, 'São Paulo', 35)
/
insert ignore into sist_cidade (codigo, descricao, estado) values (3509502, 'Campinas', 35)
/
insert ignore into coml_regiao (regiao, nome) values ('SPC', 'São Paulo Capital')
/
insert ignore into coml_tipo_cliente (codigo, descricao) values (901, 'Varejo')
/
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, cidade, ddd_fone, fone, data_cadastro) values (2334010, 'Carlos Supervisor', '11111111111', 3550308, 11, '3333-2010', sysdate)
/
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, cidade, ddd_fone, fone, data_cadastro) values (2334011, 'Ana Vendedora', '22222222222', 3550308, 11, '3333-2011', sysdate)
/
insert ignore into sist_correntista (codigo, nome, nome_fantasia, cpf_cnpj, insc_estadual, endereco, numero, bairro, cidade, cep, ddd_fone, fone, e_mail, pessoa_contato, optante_simples, data_cadastro)
values (2334100, 'Mercado Bom Preço Ltda', 'Bom Preço', '12345678000190', '110042490114', 'Rua das Flores', '100', 'Centro', 3550308, '01001-000', 11, '33334444', 'compras@bompreco.example', 'Marta', 'N', sysdate)
/
insert ignore into sist_correntista (codigo, nome, nome_fantasia, cpf_cnpj, endereco, numero, bairro, cidade, cep, data_cadastro)
values (2334101, 'Padaria Central ME', 'Padaria Central', '98765432000110', 'Av. Brasil', '20', 'Jardim', 3509502, '13010-000', sysdate)
/
insert ignore into coml_repres (codigo, tipo, comissao) values (2334010, 'S', 2)
/
insert ignore into coml_repres (codigo, tipo, supervisor, comissao) values (2334011, 'R', 2334010, 5)
/
insert ignore into coml_cliente (codigo, repres, regiao_cliente, tipo_cliente, condicao_pagto, prazo_pagto, limite_credito, visita_segunda, visita_quinta, frequencia_visita, ordem_visita, tabela_preco, consumidor_final, ende_entrega, bairro_entrega, cidade_entrega, cep_entrega, volume_medio_semanal, valor_medio_semanal)
values (2334100, 2334011, 'SPC', 901, 1, '30 dias', 5000, 'S', 'S', 'S', 1, 1, 'N', 'Rua do Depósito, 5', 'Distrito', 3509502, '13020-000', 12, 150)
/
insert ignore into coml_cliente (codigo, repres, regiao_cliente, tipo_cliente, limite_credito, consumidor_final)
values (2334101, 2334011, 'SPC', 901, 800, 'N')
/
insert ignore into admm_grupo (empresa, codigo, nome) values (1, '9', 'Alimentos')
/
insert ignore into admm_familia_produto (empresa, codigo, nome) values (1, 9, 'Mercearia')
/
insert ignore into enge_produto_tipo (codigo, descricao) values ('V', 'Venda')
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso, grupo, familia_produto, estoque_minimo, estoque_maximo)
values (1, 'P2334A', 'Café Torrado 500g', 'V', 'UN', '9', 9, 50, 200)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso, grupo, familia_produto, estoque_minimo, estoque_maximo)
values (1, 'P2334B', 'Açúcar Cristal 1kg', 'V', 'UN', '9', 9, 10, 100)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso) values (1, 'S2480', 'Frete', 'S', 'SV')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'P2334A', 'P2334A', 'Café Torrado 500g')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'P2334B', 'P2334B', 'Açúcar Cristal 1kg')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'S2480', 'S2480', 'Frete')
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, repres, nat_operacao, entrada_saida, situacao, valor_nota, valor_item_produto)
values (1, 1, 2334001, '1', curdate(), 2334100, 2334011, '5102', 'S', 0, 150, 140)
/
insert ignore into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, qtde, preco_unitario, valor_item) values (1, 1, 2334001, '1', 'P2334A', 10, 14, 140)
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, repres, nat_operacao, entrada_saida, situacao, valor_nota, valor_item_produto)
values (1, 1, 2334002, '1', curdate(), 2334101, 2334011, '5102', 'S', 0, 80, 75)
/
insert ignore into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, qtde, preco_unitario, valor_item) values (1, 1, 2334002, '1', 'P2334B', 15, 5, 75)
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, repres, nat_operacao, entrada_saida, situacao, valor_nota, valor_item_produto)
values (1, 1, 2334003, '1', curdate(), 2334100, 2334011, '5102', 'S', 1, 999, 999)
/
insert ignore into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, qtde, preco_unitario, valor_item) values (1, 1, 2334003, '1', 'P2334A', 99, 10, 999)
/

-- 2389 (010) and 2581 (029): stock of branch 1.
insert ignore into esto_estoque (empresa, filial, produto, estoque, qtde, ultima_compra, ultima_venda, preco_medio, preco_venda, preco_ult_compra)
values (1, 1, 'P2334A', 1, 40, curdate(), curdate(), 9.5, 14, 9.8)
/

-- 2433 (013): a follow-up of this month.
insert ignore into coml_follow_up_situacao (codigo, descricao) values (1, 'Em negociação')
/
insert ignore into coml_follow_up_situacao (codigo, descricao) values (2, 'Fechado')
/
insert ignore into coml_follow_up (empresa, filial, codigo, data, cliente, produto, informacao, estimativa, proposta, pedido, op, situacao, usuario, valor)
values (1, 1, 1, curdate(), 2334100, 'P2334A', 'Cliente pediu proposta', 'E-10', 'PR-20', 'PD-30', 'OP-40', 1, 1, 1200)
/

-- 2417 (026): a technician and an open service call (OS) of this month.
insert ignore into enge_operador (codigo, nome, habilitado, empresa, filial) values (2417, 'Técnico João', 'S', 1, 0)
/
insert ignore into coml_chamada_tipo (codigo, descricao) values (1, 'Corretiva')
/
insert ignore into coml_chamada_tipo (codigo, descricao) values (2, 'Preventiva')
/
insert ignore into coml_chamada (empresa, filial, codigo, cliente, pedido, tipo, tecnico, situacao, data_abertura, valor_chamada)
values (1, 1, 2417001, 2334100, 'PD-77', 1, 2417, 0, curdate(), 300)
/
insert ignore into coml_chamada_servico (empresa, filial, chamada, produto, qtde, valor_item) values (1, 1, 2417001, 'S2480', 2, 150)
/

-- 2480 (027): an authorised CT-e of this month from São Paulo to Campinas.
insert ignore into fro_conhecimento (empresa, filial, conhecimento, serie, emissao, tomador, produto, chave_cte, status, situacao, total_cte, cidade_origem, cidade_destino, tipo_servico, tipo_fretamento)
values (1, 1, 2480001, '1', curdate(), 2334100, 'S2480', '35000012345678000190570010024800011000000010', 'S', 0, 950, 3550308, 3509502, 0, 1)
/

-- 2520 (028): two maintenance contracts closing this month, one with an ART.
insert ignore into coml_contrato (empresa, filial, codigo, data_contrato, cliente, produto, descricao, tipo, situacao, cobrar_at, valor_mensal, valor_obra, data_vencimento, data_encerramento, atualizado, numero_parada, capacidade, qtde)
values (1, 1, 2520001, curdate(), '2334100', 'P2334A', 'Manutenção do elevador social', '1', 1, 'Síndico', 500, 0, curdate(), curdate(), 'S', 8, '600 kg', 1)
/
insert ignore into coml_contrato_art (empresa, filial, contrato, ano, numero_art) values (1, 1, 2520001, year(curdate()), 'ART-2520-001')
/
insert ignore into coml_contrato (empresa, filial, codigo, data_contrato, cliente, produto, descricao, tipo, situacao, valor_mensal, data_encerramento)
values (1, 1, 2520002, curdate(), '2334101', 'P2334B', 'Montagem de monta-carga', '0', 1, 300, curdate())
/

-- 2581 (029): an open production order of coffee at branch 1.
insert ignore into enge_ordem_producao (empresa, filial, ordem, produto, qtde, qtde_produzida, situacao) values (1, 1, 2581001, 'P2334A', 50, 10, 0)
/

-- Company 1/1's NF-e registration and Focus NF-e token, for DownloadXml (020) and GeraGnre (030).
-- nfe_certificado names the certificate stubs/NFe_Util_2G/certificado.pem (e-CNPJ 00000000000191).
insert ignore into nfe_empresa (empresa, filial, nfe_tipo_ambiente, nfe_tipo_layout, nfe_sigla_ws, nfe_estado,
  nfe_ambiente_servicos, codigo_ibge_estado, codigo_ibge_empresa, versao_licenca, versao_nfe, obs_email,
  endereco, numero, bairro, desc_cidade, cep, fone, inscricao_estadual, cnae, regime_apuracao)
values (1, 1, 2, 1, 'SVRS', 'SC', 2, 42, '4205407', '2.00', '4.00', 'Segue a nota fiscal eletrônica.',
  'Rua das Flores', '100', 'Centro', 'Florianopolis', '88010000', '4833330000', '250000000', '6201501', '3')
/

update sist_empresa
   set token_focus = 'token-belvebex', pasta_xml_nfe = 'c:\Belvebex\NFe', modelo_nfe = '55',
       nfe_certificado = 'BELVEBEX TECNOLOGIA LTDA'
 where empresa = 1 and filial = 1
/

-- Invoices of company 1/1 with ICMS-ST for GeraGnre (030): 1/1 to a company in RJ (with FCP-ST),
-- 2/1 to a company in MG.
insert ignore into nfe_nota (empresa, filial, nota_fiscal, serie, chave_nfe, nfe_autorizada, situacao, emissao,
  valor_nota, valor_icms_substituto, valor_icms_substituto_fcp, cpf_cnpj_destinatario, nome_cli, fantasia_cli,
  endereco_cli, numero_cli, bairro_cli, codigo_ibge_cliente, cidade_cli, uf_cli, cep_cli, insc_estadual_cli)
values (1, 1, 1, '1', '42261200000000000191550010000000011000000012', 'S', 'N', sysdate,
  1000, 100, 2.5, '11222333000181', 'Comercio Carioca & Filhos Ltda', 'Carioca',
  'Avenida Atlantica', '200', 'Copacabana', '3304557', 'Rio de Janeiro', 'RJ', '22010000', '12345678')
/

insert ignore into nfe_nota (empresa, filial, nota_fiscal, serie, chave_nfe, nfe_autorizada, situacao, emissao,
  valor_nota, valor_icms_substituto, valor_icms_substituto_fcp, cpf_cnpj_destinatario, nome_cli, fantasia_cli,
  endereco_cli, numero_cli, bairro_cli, codigo_ibge_cliente, cidade_cli, uf_cli, cep_cli, insc_estadual_cli)
values (1, 1, 2, '1', '42261200000000000191550010000000021000000028', 'S', 'N', sysdate,
  500, 40.1, 1, '44555666000199', 'Mineira Distribuidora Ltda', 'Mineira',
  'Avenida Afonso Pena', '300', 'Centro', '3106200', 'Belo Horizonte', 'MG', '30130000', '0623079040081')
/

-- 043 stock, invoicing and report screens: each form opens from the main program by its number
-- (type 3: the class name); the administrator's profile (1) may open them all.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1153, 'Consulta de estoque', 3, 'C', 0, 3, 'FormConsultaEstoque', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2135, 'Consulta de estoque por lote', 3, 'C', 0, 3, 'FormConsultaEstoqueLote', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2552, 'Materiais para ordens de produção', 3, 'C', 0, 3, 'FormConsultaEstoqueOP', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (143, 'Consulta movimentação do estoque', 3, 'C', 0, 3, 'FormConsultaMovtoEstoque', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9861, 'Movimentação de estoque', 3, 'P', 0, 3, 'FormMovtoEstoque', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9862, 'Entrada de notas', 3, 'P', 0, 3, 'FormEntradaNota', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2261, 'Consulta de CFOP', 3, 'C', 0, 3, 'FormConsultaCFOP', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (217, 'Faturamento no período', 3, 'R', 0, 3, 'FormRelatNFArvore', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2295, 'Notas do livro fiscal', 3, 'R', 0, 3, 'FormRelatNFfiscal', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9863, 'Notas com retenções', 3, 'R', 0, 3, 'FormRelatNFretem', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (142, 'Pedidos no período', 3, 'R', 0, 3, 'FormRelatPedidoArvore', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1957, 'Relatório gerencial', 3, 'R', 0, 3, 'FormRelatorioGerencial_1', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2218, 'Folha de pagamento por funcionário', 3, 'R', 0, 3, 'FormRelatFolhaPagtoArvore', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9864, 'Tabelas de engenharia (PCP)', 3, 'P', 0, 3, 'FormTabelasPCP', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9865, 'PER/DCOMP crédito de IPI', 3, 'P', 0, 3, 'FormPerdComp', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9866, 'Relatório de estoque', 3, 'R', 0, 3, 'FormRelatEstoque', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9867, 'Pedidos para produção', 3, 'R', 0, 3, 'FormRelatPedidoOP', 'S')
/
-- Type 5 opens FormRelatorio, whatever the path says.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9868, 'Relatório', 3, 'R', 0, 5, 'FormRelatorio', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where codigo in (1153, 2135, 2552, 143, 9861, 9862, 2261, 217, 2295, 9863, 142, 1957, 2218, 9864, 9865, 9866, 9867, 9868)
/

-- Two CFOPs of company 1, branch 1 (6102 active with its accounting account, 2102 inactive) and
-- a parameter of 6102.
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido) values (1, 3101, 'Receita de vendas', 1, '3101')
/
insert ignore into fisc_nat_operacao (codigo, sequencial, descricao, tipo_nota, ativo) values (6102, 1, 'Venda de mercadoria para fora do estado', 1, 'S')
/
insert ignore into fisc_nat_operacao (codigo, sequencial, descricao, tipo_nota, ativo) values (2102, 1, 'Compra para comercialização de fora do estado', 2, 'N')
/
insert ignore into fisc_nat_operacao_contab (empresa, cfop, cfop_seq, conta_contabil) values (1, 6102, 1, 3101)
/
insert ignore into fisc_nat_operacao_icms (empresa, filial, cfop, cfop_seq, operacao_icms, situacao_tributaria, operacao_ipi, cst_ipi, operacao_pis, operacao_cofins, cst_pis_cofins, cst_sped_pis_cofins, operacao_csll, operacao_irrf, operacao_iss) values (1, 1, 6102, 1, 1, '00', 3, '53', 1, 1, 1, 1, 1, 3, 2)
/
insert ignore into fisc_nat_operacao_icms (empresa, filial, cfop, cfop_seq, operacao_icms, situacao_tributaria, operacao_ipi, cst_ipi, operacao_pis, operacao_cofins, cst_pis_cofins, cst_sped_pis_cofins, operacao_csll, operacao_irrf, operacao_iss) values (1, 1, 2102, 1, 2, '40', 2, '03', 2, 2, 7, 71, 2, 3, 2)
/
insert ignore into fisc_nat_operacao_conf (codigo, descricao) values (18, 'Faz base do IRPJ (lucro presumido)')
/
insert ignore into fisc_nat_operacao_conf_valor (empresa, filial, cfop, cfop_seq, codigo, valor) values (1, 1, 6102, 1, 18, 'S')
/

-- BelvebexCompras (044): company 1/1 receives its suppliers' notes under its own CNPJ; programs 832
-- (purchase invoice entry) and 900 (freight entry), Oracle Forms screens the received keys open.
update nfe_empresa set cnpj_empresa_prestadora = '00000000000191' where empresa = 1 and filial = 1
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (832, 'Nota Fiscal de Entrada', 3, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (900, 'Conhecimento de Frete de Entrada', 3, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 832, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 900, sysdate, 1)
/

-- MDF-e sender (045): manifests 1 and 2 (series 1) of company 1/1 to send, 3 with a wrong check
-- digit in its key; the program 3001 row that starts it.
insert ignore into coml_mdfe (empresa, filial, manifesto, serie, emissao, chave_mdfe, situacao)
values (1, 1, 1, '1', sysdate, '42241200000000000191580010000000011000000010', 0)
/
insert ignore into coml_mdfe (empresa, filial, manifesto, serie, emissao, chave_mdfe, situacao)
values (1, 1, 2, '1', sysdate, '42241200000000000191580010000000021000000025', 0)
/
insert ignore into coml_mdfe (empresa, filial, manifesto, serie, emissao, chave_mdfe, situacao)
values (1, 1, 3, '1', sysdate, '42241200000000000191580010000000031000000031', 0)
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (3001, 'MDFe', 3, 'P', 0, 4, 'QuavoVexMDFe.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 3001, sysdate, 1)
/

-- Invoices 101 and 102 (series 1) of company 1/1 ready to become NF-e for the sender (048), with
-- their items and titles; parameter 160 (the NF-e series) and 921 (boleto allowed). Needs 020's
-- seed (company 1/1's NF-e registration).
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 160, '1')
/
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 921, 'S')
/

insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, situacao, valor_nota, nfe_autorizada)
values (1, 1, 101, '1', sysdate, 1, 0, 150, 'N')
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, situacao, valor_nota, nfe_autorizada)
values (1, 1, 102, '1', sysdate, 1, 0, 80, 'N')
/

insert ignore into nfe_nota (empresa, filial, nota_fiscal, serie, emissao, valor_nota, cpf_cnpj_destinatario, nome_cli, endereco_cli,
  numero_cli, bairro_cli, codigo_ibge_cliente, cidade_cli, uf_cli, cep_cli, insc_estadual_cli, e_mail, desc_nat_operacao,
  cfop_produto, nome_transp, uf_transp, qtde_especie, especie, peso_liquido, peso_bruto)
values (1, 1, 101, '1', sysdate, 150, '11222333000181', 'CLIENTE TESTE LTDA', 'Rua Um', '10', 'Centro', '4205407',
  'Florianopolis', 'SC', '88010000', 'ISENTO', 'cliente@example.com', 'VENDA DE MERCADORIA', 5102, 'TRANSPORTADORA', 'SC', 1,
  'CAIXA', 2.5, 3)
/
-- Note 102 lacks its items: the check of pkgNFE.nfe_valida_nota refuses it.
insert ignore into nfe_nota (empresa, filial, nota_fiscal, serie, emissao, valor_nota, cpf_cnpj_destinatario, nome_cli, endereco_cli,
  numero_cli, bairro_cli, codigo_ibge_cliente, cidade_cli, uf_cli, cep_cli, desc_nat_operacao, cfop_produto)
values (1, 1, 102, '1', sysdate, 80, '11222333000181', 'CLIENTE TESTE LTDA', 'Rua Um', '10', 'Centro', '4205407',
  'Florianopolis', 'SC', '88010000', 'VENDA DE MERCADORIA', 5102)
/

insert ignore into nfe_nota_item (empresa, filial, nota_fiscal, serie, item, produto, descricao, classif_fiscal, cfop, unidade, qtde,
  preco_unitario, valor_item, base_icms, perc_icms, valor_icms)
values (1, 1, 101, '1', 1, 'P001', 'PRODUTO TESTE', '61091000', 5102, 'UN', 3, 50, 150, 150, 17, 25.5)
/

insert ignore into nfe_nota_titulo (empresa, filial, nota_fiscal, serie, titulo, vencimento, valor_titulo)
values (1, 1, 101, '1', '101/1', sysdate + 30, 150)
/

-- 046 Belvebex, its business forms (issue 13): the programs that open them by number. Type 3 is a
-- form of the program by class name; type 5 the report parameter form (FormRelatorio), here for
-- the report 4622 whose parameters sist_programas_relatorio lists. The administrator's profile (1)
-- may start them all.
insert ignore into sist_modulos_05 (codigo, descricao, sistema) values (4, 'Cadastros e consultas', 1)
/
insert ignore into sist_consulti_modulos (modulo) values (4)
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1, 'Cadastro de perfil de acesso', 4, 'P', 0, 3, 'Form0001', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (31, 'Ruas, bairros, cidades, regiões, estados e países', 4, 'P', 0, 3, 'Form0031', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (139, 'Consulta de matéria-prima por produto acabado', 4, 'P', 0, 3, 'Form0139', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (273, 'Tabelas básicas do financeiro', 4, 'P', 0, 3, 'Form0273', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (276, 'Protocolo de recolhimento de lote', 4, 'P', 0, 3, 'Form0276', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (555, 'Agenda de pré-venda', 4, 'P', 0, 3, 'Form0555', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1791, 'Cadastro de feriados', 4, 'P', 0, 3, 'Form1791', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4601, 'Agenda de pedidos por grupo de produto', 4, 'P', 0, 3, 'FormAgendaEvvanor', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (294, 'Análise financeira', 4, 'P', 0, 3, 'FormAnaliseFinanceira', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4602, 'Cadastro de bancos', 4, 'P', 0, 3, 'FormBanco', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4603, 'Impressão de boleto', 4, 'P', 0, 3, 'FormBoleto', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1153, 'Consulta de estoque', 4, 'P', 0, 3, 'FormConsultaEstoque', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (143, 'Consulta da movimentação do estoque', 4, 'P', 0, 3, 'FormConsultaMovtoEstoque', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4604, 'Contas a pagar', 4, 'P', 0, 3, 'FormConsultaTituloPagar', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4605, 'Contas bancárias e de caixa', 4, 'P', 0, 3, 'FormContaBanco', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (232, 'Controle de recebimentos com cartão', 4, 'P', 0, 3, 'FormControleCartao', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4606, 'Controle de pontos de fidelidade', 4, 'P', 0, 3, 'FormControleFidelidade', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4607, 'Meu controle financeiro', 4, 'P', 0, 3, 'FormControleFinanceiro', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4608, 'Cadastro de correntistas', 4, 'P', 0, 3, 'FormCorrentista', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4609, 'Movimentação do estoque', 4, 'P', 0, 3, 'FormEstoque', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4610, 'Fluxo de caixa', 4, 'P', 0, 3, 'FormFluxoCaixa', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4611, 'Seleção de registro', 4, 'P', 0, 3, 'FormGrade', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4612, 'Gráfico', 4, 'P', 0, 3, 'FormGrafico', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4613, 'Movimentação e inventário do estoque', 4, 'P', 0, 3, 'FormMovtoEstoque', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4614, 'Parâmetros ISO', 4, 'P', 0, 3, 'FormParametrosIso', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4615, 'Cadastro de pedido da loja', 4, 'P', 0, 3, 'FormPedidoLoja', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4616, 'Praças de cobrança', 4, 'P', 0, 3, 'FormPracaCobranca', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4617, 'Parâmetros dos programas', 4, 'P', 0, 3, 'FormPrograma', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1097, 'Relatório de custos do exercício', 4, 'P', 0, 3, 'FormReceitaDespesa', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (952, 'Relatório de contas a receber', 4, 'P', 0, 3, 'FormRelContasReceber', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (217, 'Relatório de faturamento', 4, 'P', 0, 3, 'FormRelatNFArvore', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (142, 'Relatório de pedidos', 4, 'P', 0, 3, 'FormRelatPedidoArvore', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1957, 'Relatório gerencial', 4, 'P', 0, 3, 'FormRelatorioGerencial_1', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4618, 'Seguro-desemprego', 4, 'P', 0, 3, 'FormSeguroDesemprego', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4619, 'Tabelas do estoque', 4, 'P', 0, 3, 'FormTabelasEstoque', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4620, 'Tabelas do PCP', 4, 'P', 0, 3, 'FormTabelasPCP', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4621, 'Tabelas do produto', 4, 'P', 0, 3, 'FormTabelasProduto', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4622, 'Relação de títulos a pagar', 4, 'R', 0, 5, 'rel4622.rep', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where modulo_05 = 4
/

-- 2326 (004) and 2430 (012): two entries of this month from supplier 700, one cancelled.
insert ignore into fisc_nota_tipo (codigo, descricao, considerar) values (1, 'Compra', 'C')
/
insert ignore into fisc_nota_tipo (codigo, descricao, considerar) values (2, 'Remessa', 'R')
/
insert ignore into enge_produto_marca (empresa, codigo, descricao) values (1, 1, 'Marca Boa')
/
insert ignore into admm_aviso (empresa, filial, aviso, fornecedor, docto_entrada, serie, data_entrada, data_emissao, situacao, ordem_compra, tipo_nota, nat_operacao, transportador, valor_nota, valor_frete)
values (1, 1, 2326001, 700, 5501, '1', curdate(), curdate(), 0, 'OC-10', 1, '1102', 20, 260, 10)
/
insert ignore into admm_aviso_itens (empresa, filial, aviso, item, produto, qtde, unidade_compra, preco_unitario, valor_total, valor_icms, valor_ipi, valor_icms_sub, valor_frete, cfop)
values (1, 1, 2326001, 1, 'P2334A', 20, 'UN', 10, 200, 24, 20, 5, 8, '1102')
/
insert ignore into admm_aviso_itens (empresa, filial, aviso, item, produto, qtde, unidade_compra, preco_unitario, valor_total, valor_icms, valor_ipi, valor_icms_sub, valor_frete, cfop)
values (1, 1, 2326001, 2, 'P2334B', 10, 'UN', 5, 50, 6, 0, 0, 2, '1102')
/
insert ignore into admm_aviso (empresa, filial, aviso, fornecedor, docto_entrada, serie, data_entrada, data_emissao, situacao, ordem_compra, tipo_nota, nat_operacao, valor_nota, data_cancto, motivo_cancto)
values (1, 1, 2326002, 700, 5502, '1', curdate(), curdate(), 1, 'OC-11', 2, '1949', 30, curdate(), 'Nota devolvida')
/
insert ignore into admm_aviso_itens (empresa, filial, aviso, item, produto, qtde, unidade_compra, preco_unitario, valor_total, valor_icms, valor_ipi, valor_icms_sub, valor_frete, cfop)
values (1, 1, 2326002, 1, 'P2334A', 3, 'UN', 10, 30, 0, 0, 0, 0, '1949')
/
insert ignore into sist_grupo_empresa (empresa, filial, codigo, descricao) values (1, 1, 1, 'Grupo Matriz')
/
insert ignore into sist_grupo_empresa_item (grupo_empresa, empresa1, filial1, empresa, filial) values (1, 1, 1, 1, 1)
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2326, 'Relatório de avisos de entrada', 3, 'R', 0, 4, '2326.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2430, 'Relatório de avisos de entrada', 3, 'R', 0, 4, '2430.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2326, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2430, sysdate, 1)
/

-- 2357 (025): a sale of last month, so that the pivot shows two months in order.
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, repres, nat_operacao, entrada_saida, situacao, valor_nota, valor_item_produto)
values (1, 1, 2357001, '1', curdate() - interval 1 month, 2334100, 2334011, '5102', 'S', 0, 48, 48)
/
insert ignore into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, qtde, preco_unitario, valor_item) values (1, 1, 2357001, '1', 'P2334A', 4, 12, 48)
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2357, 'Relatório Resumo Mensal de Vendas', 3, 'R', 0, 4, '2357.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2357, sysdate, 1)
/

-- 043 stock, invoicing and report screens: family 43 (paints) of company 1, branch 1, with its
-- stock, locations, lots, ledger and purchase orders; a month of the fiscal register.
insert ignore into admm_familia_produto (empresa, codigo, nome) values (1, 43, 'Tintas')
/
insert ignore into admm_grupo (empresa, codigo, nome) values (1, '43', 'Tintas')
/
insert ignore into admm_sub_grupo (empresa, grupo, sub_grupo, nome) values (1, '43', '1', 'Acrílicas')
/
insert ignore into enge_produto_marca (empresa, codigo, descricao) values (1, 43, 'Cores Vivas')
/
insert ignore into esto_tipo (estoque, nome, permite_movto) values (43, 'Produção', 'S')
/
insert ignore into esto_operacao (codigo, nome, tipo_movto, permitir_movto_usuario) values (43, 'Entrada por ajuste', 'E', 'S')
/
insert ignore into esto_operacao (codigo, nome, tipo_movto, permitir_movto_usuario) values (44, 'Saída por ajuste', 'S', 'S')
/
insert ignore into esto_pilha (empresa, filial, pilha, descricao, rua, prateleira) values (1, 1, 43, 'Pilha das tintas', 'T', '1')
/
insert ignore into cust_plano_contas (empresa, codigo, titulo) values (1, 4301, 'Custo das tintas')
/

insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso, grupo, sub_grupo, familia_produto, marca,
  estoque_minimo, estoque_maximo, conta_custo, conta_ativo, classif_fiscal, controla_lote, pilha, unidade, perc_ipi_venda)
values (1, 'E43A', 'Tinta acrílica', 'V', 'LT', '43', '1', 43, 43, 100, 500, 4301, 1143, '3209.10.10', 'N', 43, 'LT', 0)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso, grupo, sub_grupo, familia_produto, marca,
  estoque_minimo, estoque_maximo, conta_custo, conta_ativo, classif_fiscal, controla_lote, pilha)
values (1, 'E43B', 'Verniz', 'V', 'LT', '43', '1', 43, 43, 5, 50, 4301, 1143, '3208.10.10', 'S', 43)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso, grupo, sub_grupo, familia_produto,
  materia_prima, conta_ativo, controla_lote, pilha)
values (1, 'E43M', 'Resina', 'A', 'KG', '43', '1', 43, 'S', 1143, 'N', 43)
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao, codigo_fabricante) values (1, 'E4301', 'E43A', 'Tinta acrílica branca 18L', 'CV-01')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'E4302', 'E43B', 'Verniz marítimo 3,6L')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'E4303', 'E43M', 'Resina acrílica')
/

-- Stock: the white paint holds 70 in stock 1 and 5 in stock 43; the varnish nothing (its lots
-- hold it); the resin 40.
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde, preco_medio) values (1, 1, 1, 'E4301', 70, 10)
/
-- Its sale price in no price table (codigo_tabela null), as 1957's stock tab reads it.
insert ignore into cust_produto_venda (empresa, filial, codigo_tabela, produto, valor_liquido) values (1, 1, null, 'E4301', 25)
/
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde, preco_medio) values (1, 1, 43, 'E4301', 5, 10)
/
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde) values (1, 1, 1, 'E4302', 0)
/
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde, preco_medio) values (1, 1, 1, 'E4303', 40, 7.5)
/
insert ignore into esto_produto_pilha (empresa, filial, produto, pilha, qtde) values (1, 1, 'E4301', 43, 70)
/
insert ignore into esto_produto_pilha (empresa, filial, produto, pilha, qtde) values (1, 1, 'E4303', 43, 40)
/
insert ignore into esto_lote (empresa, filial, produto, lote, qtde, qtde_produzida, fabricacao, validade, comprimento, largura, espessura)
values (1, 1, 'E4302', 'L43A', 12, 12, sysdate - interval 30 day, sysdate + interval 60 day, 10, 5, 1)
/
insert ignore into esto_lote (empresa, filial, produto, lote, qtde, qtde_produzida, fabricacao, validade)
values (1, 1, 'E4302', 'L43B', 0, 8, sysdate - interval 40 day, sysdate + interval 90 day)
/
insert ignore into admm_ordem_compra_itens (empresa, filial, ordem_compra, produto, qtde, qtde_recebida) values (1, 1, 4301, 'E4301', 50, 20)
/

-- The white paint's ledger: 100 in at 10.00 (50.00 of freight) twenty days ago, 30 out ten days ago.
insert ignore into esto_entrada_saida (empresa, filial, seq_entrada_saida, produto, estoque, pilha, operacao, tipo_movto, data, data_sistema,
  qtde, saldo_anterior, qtde_entrada, valor_entrada, qtde_saida, valor_saida, qtde_saldo, valor_saldo, valor_adicional, documento, login, nota_fiscal)
values (1, 1, 1, 'E4301', 1, 43, 43, 'E', trunc(sysdate) - interval 20 day, sysdate, 100, 0, 100, 1000, 0, 0, 100, 1000, 50, 'NF4301', 1, 4301)
/
insert ignore into esto_entrada_saida (empresa, filial, seq_entrada_saida, produto, estoque, pilha, operacao, tipo_movto, data, data_sistema,
  qtde, saldo_anterior, qtde_entrada, valor_entrada, qtde_saida, valor_saida, qtde_saldo, valor_saldo, documento, login, local_consumo)
values (1, 1, 2, 'E4301', 1, 43, 44, 'S', trunc(sysdate) - interval 10 day, sysdate, 30, 100, 0, 0, 30, 300, 70, 700, 'REQ43', 1, null)
/

-- The fiscal register: an entry (with IPI and withheld PIS) and an issue of this month.
insert ignore into fisc_entrada_saida (empresa, filial, lancto, tipo_operacao, documento, serie, modelo, especie, data_docto, data_movto,
  emissao_propria, situacao, emitente, nat_operacao, nat_operacao_seq, valor_contabil, valor_mercadoria, base_icms, aliquota_icms, valor_icms,
  base_ipi, aliquota_ipi, valor_ipi, credito_ipi, base_pis, retencao_pis, observacao)
values (1, 1, 4301, 'E', 4301, '1', '55', 'NFE', trunc(sysdate), trunc(sysdate), 'N', 0, 500, '2102', 1, 1100, 1000, 1000, 18, 180,
  1000, 10, 100, 100, 1000, 6.5, 'Compra de tintas')
/
insert ignore into fisc_entrada_saida (empresa, filial, lancto, tipo_operacao, documento, serie, modelo, especie, data_docto, data_movto,
  emissao_propria, situacao, destinatario, nat_operacao, nat_operacao_seq, valor_contabil, valor_mercadoria, base_icms, aliquota_icms, valor_icms)
values (1, 1, 4302, 'S', 4302, '1', '55', 'NFE', trunc(sysdate), trunc(sysdate), 'S', 0, 500, '6102', 1, 2000, 2000, 2000, 12, 240)
/
insert ignore into fisc_entrada_saida_produto (empresa, filial, lancto, produto, conta_custo, valor_contabil, base_icms, valor_icms, base_ipi, valor_ipi)
values (1, 1, 4301, 'E4301', 4301, 1100, 1000, 180, 1000, 100)
/
insert ignore into fisc_entrada_saida_produto (empresa, filial, lancto, produto, conta_custo, valor_contabil, base_icms, valor_icms)
values (1, 1, 4302, 'E4301', 4301, 2000, 2000, 240)
/
insert ignore into fisc_compl_ipi (empresa, filial, mes_ano, outros_debitos_1_dec, credito_presumido_1_dec, credito_presumido_2_dec)
values (1, 1, date_format(sysdate, '%Y-%m-01'), 3, 4, 1)
/

-- 043 sales screens: the Vendas module and the type 3 rows that open each screen from the main
-- form's program box, for the administrator's profile; FormControleFidelidade is 4606 (db/seed.sql).
insert ignore into sist_modulos_05 (codigo, descricao, sistema) values (7, 'Vendas', 3)
/
insert ignore into sist_consulti_modulos (modulo) values (7)
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2174, 'Relatório de lotes por pedido', 7, 'C', 0, 3, 'FormConsultaPedidoLote', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2051, 'Exportação de notas em XML', 7, 'P', 0, 3, 'Form2051', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where modulo_05 = 7
/
-- Order 1 of customer 10: three units of product 1001 scanned today, two of lot L1, one of L2.
insert ignore into coml_pedido_lote (empresa, filial, produto, lote, pedido, data_fabricacao)
select 1, 1, '1001', 'L1', 1, sysdate from dual where not exists (select 1 from coml_pedido_lote where pedido = 1 and empresa = 1)
union all select 1, 1, '1001', 'L1', 1, sysdate from dual where not exists (select 1 from coml_pedido_lote where pedido = 1 and empresa = 1)
union all select 1, 1, '1001', 'L2', 1, sysdate from dual where not exists (select 1 from coml_pedido_lote where pedido = 1 and empresa = 1)
/
-- Loyalty points of customer 10 this month: 100 earned, 30 redeemed; adjustments: 10 credited, 5 debited.
insert ignore into mark_pontos_fidelidade (empresa, codigo, cliente, data, historico, pontos, vencto, tipo)
values (1, 1, 10, sysdate, 'Pedido 1', 100, sysdate + interval 1 year, 0)
/
insert ignore into mark_pontos_fidelidade (empresa, codigo, cliente, data, historico, pontos, vencto, tipo)
values (1, 2, 10, sysdate, 'Resgate', -30, null, 1)
/
insert ignore into mark_ajuste_pontos_fidelidade (empresa, codigo, cliente, data, historico, pontos, tipo)
values (1, 1, 10, sysdate, 'Bônus', 10, 1)
/
insert ignore into mark_ajuste_pontos_fidelidade (empresa, codigo, cliente, data, historico, pontos, tipo)
values (1, 2, 10, sysdate, 'Correção', 5, 2)
/
-- Invoice 501/1 of today to customer 10 by representative 40: one licensed item (product 1001 of
-- master M1) and one that is not (2001), and its title.
update enge_produto_mestre set codigo_licenciado = 'LIC1' where empresa = 1 and codigo = 'M1'
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, pedido, emissao, cliente, repres, valor_nota, valor_item_produto,
                              valor_frete, valor_seguro, peso_liquido, peso_bruto, obs)
values (1, 1, 501, '1', 1, sysdate, 10, 40, 260, 250, 10, 0, 12.5, 13, 'Entrega rápida')
/
insert ignore into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, qtde, preco_unitario, valor_item, unidade, cfop,
                             base_icms, perc_icms, valor_icms, base_ipi, perc_ipi, valor_ipi, base_icms_sub, perc_icms_sub, valor_icms_sub)
select 1, 1, 501, '1', '1001', 2, 100, 200, 'M2', '5102', 200, 18, 36, 200, 10, 20, 0, 0, 0 from dual
 where not exists (select 1 from coml_nota_itens where nota_fiscal = 501 and produto = '1001')
union all
select 1, 1, 501, '1', '2001', 1, 50, 50, 'KG', '5102', 50, 18, 9, 0, 0, 0, 0, 0, 0 from dual
 where not exists (select 1 from coml_nota_itens where nota_fiscal = 501 and produto = '2001')
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, nota_fiscal, serie, cliente, repres, situacao)
values (1, 1, '501-1', sysdate, sysdate + interval 30 day, 260, 260, 501, '1', 10, 40, 0)
/

-- 043 administration and agenda screens: their program rows (type 3, a form of Belvebex.exe by
-- class name), which the administrator's profile may start, and the rows their jobs start from.
-- Program 2259 is the meter-reading program 002; its screen in Belvebex.exe takes 9801.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1, 'Cadastro de perfil de acesso', 1, 'P', 0, 3, 'Form0001', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (555, 'Agenda de pré-vendas', 2, 'P', 0, 3, 'Form0555', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1791, 'Calendário de feriados', 2, 'P', 0, 3, 'Form1791', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9801, 'Leitura de impressão por arquivo', 1, 'P', 0, 3, 'Form2259', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9802, 'Agenda de pedidos', 2, 'C', 0, 3, 'FormAgendaEvvanor', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9803, 'E-mails do SAC', 1, 'P', 0, 3, 'FormSACEmail', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where codigo in (1, 555, 1791, 9801, 9802, 9803)
/

-- The installation's contract has the system, agenda and report modules.
insert ignore into sist_solrotec_modulos (cnpj_contrato, modulo)
select s.cnpj_contrato, m.codigo from sist_solrotec s, sist_modulos_05 m where m.codigo in (1, 2, 3)
/

-- Parameters a profile may set.
insert ignore into sist_usuario_parametro (codigo, descricao) values (130, 'Permite estornar pagamentos')
/
insert ignore into sist_usuario_parametro (codigo, descricao) values (1240, 'Busca pedidos Monetizze')
/

-- A leased printer (serial SER-2259) on contract 2259 of customer 10, its meters at 1000 mono and
-- 200 colour pages.
insert ignore into coml_contrato_locacao (empresa, filial, codigo, cliente, cliente_faturar, unificar_contrato, contrato_unificado)
values (1, 1, 2259, 10, 10, null, 'N')
/
insert ignore into coml_contrato_locacao_itens (empresa, filial, contrato, sequencial, produto, setor, suporte, serie,
  cont_pt, cont_color, tipo_contrato, situacao)
values (1, 1, 2259, 1, 'P1', 'Financeiro', 'Suporte 1', 'SER-2259', 1000, 200, 0, 0)
/

-- A prospect of the pre-sales agenda (Form0555), with one contact already logged.
insert ignore into mark_situacao_concluido (codigo, descricao) values (1, 'Fechou negócio')
/
insert ignore into mark_empresas (codigo, empresa, nome_fantasia, pessoa_contato, fone, data_agenda, ramo_atividade, cidade, obs)
values (555, 1, 'Padaria Pão Quente', 'Maria', '41 3333-0555', sysdate, 901, 4106902, 'Quer visita na segunda')
/
insert ignore into mark_empresas_atendimento (data_contato, login, empresa, codigo, informacao)
values (sysdate - interval 1 day, 1, 1, 555, 'Primeiro contato por telefone')
/

-- FormSACEmail numbers each fetched message max(id) + 1, which an empty mailbox table leaves
-- null: the table starts with a message already discarded (status 3).
insert ignore into sac_email (id, remetente, destinatario, data_envio, data_receb, mensagem, status, empresa, filial, assunto)
values (1, 'suporte@mailbox.example', 'suporte@mailbox.example', sysdate, sysdate, 'Caixa de e-mails do SAC', 3, 1, 1, 'Caixa de e-mails do SAC')
/

-- 043 sales screens: the commission plans of 2183 (FormMultiCalculo). Representative 40 sells
-- under supervisor 50; this month's receivable MC1 of order 1 (1000, settled today) puts both
-- in plan 2 (5% to the seller) and supervisor 50 in plan 1 (1% on level 2).
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2183, 'Cálculo de comissões multinível', 7, 'P', 0, 3, 'FormMultiCalculo', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where modulo_05 = 7
/
insert ignore into sist_sequencias_filial (empresa, filial, crec_titulo) values (1, 1, 1)
/
insert ignore into coml_multi_plano (empresa, filial, codigo, descricao, venda_minima) values (1, 1, 1, 'Bronze', 0)
/
insert ignore into coml_multi_plano (empresa, filial, codigo, descricao, venda_minima) values (1, 1, 2, 'Prata', 500)
/
insert ignore into coml_multi_plano_nivel (empresa, filial, plano, nivel, perc_comissao) values (1, 1, 1, 1, 3)
/
insert ignore into coml_multi_plano_nivel (empresa, filial, plano, nivel, perc_comissao) values (1, 1, 2, 1, 5)
/
insert ignore into coml_multi_plano_nivel (empresa, filial, plano, nivel, perc_comissao) values (1, 1, 2, 2, 2)
/
insert ignore into coml_multi_plano_nivel (empresa, filial, plano, nivel, perc_comissao) values (1, 1, 1, 2, 1)
/
update coml_repres set supervisor = 50 where codigo = 40
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, pedido, cliente, repres, situacao, cobranca)
values (1, 1, 'MC1', sysdate, sysdate, 1000, 0, 1, 10, 40, 2, 1)
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, pedido, cliente, repres, situacao, cobranca)
values (1, 1, 'MC2', sysdate, sysdate, 200, 200, 1, 10, 50, 0, 1)
/
insert ignore into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, valor_titulo, base_comissao, comissao_2)
values (1, 1, 'MC1', 10, sysdate, 1000, 1000, 0)
/

-- 043 financial screens: the Financeiro module and the type 3 rows that open each screen from
-- the main form's program box, for the administrator's profile.
insert ignore into sist_modulos_05 (codigo, descricao, sistema) values (5, 'Financeiro', 2)
/
insert ignore into sist_consulti_modulos (modulo) values (5)
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9501, 'Consulta de títulos a pagar', 5, 'C', 0, 3, 'FormConsultaTituloPagar', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where codigo between 9501 and 9599
/
-- A supplier, a bank account, a kind of settlement and a payable title with one payment, so the
-- payables screen has a title to show, cancel and reverse.
insert ignore into sist_correntista (codigo, nome, cidade) values (60, 'Fornecedor Teste', 4106902)
/
insert ignore into cont_conta_banco (codigo, empresa, filial, nome, cnb) values (1, 1, 1, 'Banco Teste', 1)
/
insert ignore into crec_tipo_baixa (codigo, descricao) values (1, 'Dinheiro')
/
insert ignore into cpag_titulo (empresa, filial, titulo, titulo_padrao, emissao, vencto, situacao, valor, saldo, fornecedor, moeda, total_nota)
values (1, 1, 'P-1001', 'P-1001', sysdate, sysdate, 11, 300, 200, 60, 1, 300)
/
insert ignore into cpag_titulo_pagto (empresa, filial, titulo, data_baixa, data_sistema, valor_pago, juros, descontos, despesas, multa, valor_cartorio, tipo_baixa, filial_conta, conta, login)
select 1, 1, 'P-1001', sysdate, sysdate, 100, 0, 0, 0, 0, 0, 1, 1, 1, 1 from dual
 where not exists (select 1 from cpag_titulo_pagto where empresa = 1 and filial = 1 and titulo = 'P-1001')
/

-- Rows the 046 forms show from the start: the licence of this installation (FormAtualizacoes
-- lists the licences of clients with an open contract; there is no key in it).
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, cidade) values (4600, 'Cliente do Contrato', '11222333000181', 4106902)
/
insert ignore into coml_cliente (codigo) values (4600)
/
insert ignore into coml_contrato (cliente, codigo, empresa, filial, data_contrato, descricao) values ('4600', 4600, 1, 1, sysdate, 'Contrato de uso')
/
insert ignore into sist_licenca_clientes (codigo, descricao, data_instalacao, tipo_negocio, numero_licenca, cnpj_contrato)
values (1, 'Servidor', sysdate, '0', '1', '11222333000181')
/

-- 022 Belvebex: the lot scanning of order 2387001 (company 1/1): program 2387 (FormPedidoLote,
-- which the main form's Comercial button starts) for the administrator's profile, a client with
-- released credit, two products with their 14-digit bar codes and the order's items.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2387, 'Separação de lotes do pedido', 3, 'P', 0, 3, 'FormPedidoLote', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2387, sysdate, 1)
/

insert ignore into sist_correntista (codigo, nome, cpf_cnpj, cidade, data_cadastro) values (2387100, 'Casa dos Pisos Ltda', '11222333000181', 3550308, sysdate)
/
insert ignore into coml_cliente (codigo, limite_credito, credito_lib) values (2387100, 10000, 'S')
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, unidade, classif_fiscal, perc_ipi_venda) values (1, 'P2387', 'Porcelanato 60x60', 'M2', '69072100', 0)
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao, cor, codigo_barra_14)
values (1, '2387A', 'P2387', 'Porcelanato 60x60 Azul', 'AZ', '07890000023871')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao, cor, codigo_barra_14)
values (1, '2387B', 'P2387', 'Porcelanato 60x60 Branco', 'BR', '07890000023872')
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao) values (1, 1, 2387001, 2387100, sysdate, 0)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, qtde, preco_unitario, valor_item) values (1, 1, 2387001, '2387A', 2, 80, 160)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, qtde, preco_unitario, valor_item) values (1, 1, 2387001, '2387B', 1, 80, 80)
/

-- 047 Belvebex (Vendas Cartão), company 1/1: the credenciada 4700001 the administrator sells for,
-- the seller Vera (user 4701, a representative), two conveniadas (4700100 billed monthly,
-- 4700200 crediário), an associate of each with a card, the cards' rules and one sale (4700901).
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, data_cadastro) values (4700001, 'Farmácia Central Ltda', '04700001000110', sysdate)
/
insert ignore into cpag_fornecedor (codigo, ramo_atividade) values (4700001, 1)
/
insert ignore into sist_usuario_credenciada (usuario, credenciada) values (1, 4700001)
/

insert ignore into sist_correntista (codigo, nome, cpf_cnpj, ddd_fone, fone, data_cadastro) values (4700010, 'Vera Vendedora', '47000100010', 11, '3333-7010', sysdate)
/
insert ignore into coml_repres (codigo, empresa, tipo, comissao) values (4700010, 1, 'R', 1)
/
insert ignore into sist_usuario (codigo, login, nome_usuario, senha, email, empresa, filial, ativo, perfil_acesso, repres)
values (4701, 'vera', 'Vera Vendedora', f_senha_user('vera', 'E'), 'vera@localhost', 1, 1, 'S', 2, 4700010)
/

insert ignore into sist_correntista (codigo, nome, cpf_cnpj, data_cadastro) values (4700100, 'Prefeitura Municipal', '04700100000101', sysdate)
/
insert ignore into coml_conveniada (codigo, tipo_cobranca, dia_fechamento, dia_vencimento, tolerancia_atraso) values (4700100, 'F', 20, 10, 5)
/
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, data_cadastro) values (4700200, 'Associação dos Servidores', '04700200000102', sysdate)
/
insert ignore into coml_conveniada (codigo, tipo_cobranca, dia_fechamento, dia_vencimento, tolerancia_atraso) values (4700200, 'C', 0, 15, 0)
/

insert ignore into coml_card_regra_cartao (codigo, descricao, bloqueia, mensagem_venda) values (1, 'Ativo', 'N', 'Venda liberada')
/
insert ignore into coml_card_regra_cartao (codigo, descricao, bloqueia, mensagem_venda) values (2, 'Perdido', 'S', 'Cartão bloqueado por perda')
/

insert ignore into sist_correntista (codigo, nome, cpf_cnpj, data_cadastro) values (4700500, 'João Associado', '12345678909', sysdate)
/
insert ignore into coml_card_associado (codigo, conveniada, limite, parcelas, situacao, spc, vencimento) values (4700500, 4700100, 1000, 3, 'T', 'N', 10)
/
insert ignore into coml_card_cartao (codigo, cliente, senha, situacao) values (6037000000000001, 4700500, '1234', 1)
/
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, data_cadastro) values (4700501, 'Maria Crediário', '98765432100', sysdate)
/
insert ignore into coml_card_associado (codigo, conveniada, limite, parcelas, situacao, spc, vencimento) values (4700501, 4700200, 500, 2, 'T', 'N', 15)
/
insert ignore into coml_card_cartao (codigo, cliente, senha, situacao) values (6037000000000002, 4700501, '4321', 1)
/

insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, nr_cartao, valor, credenciada, data_sistema)
values (1, 1, 4700901, 4700500, 4700010, sysdate, 0, 6037000000000001, 50, 4700001, sysdate)
/
insert ignore into coml_pedido_titulo (empresa, filial, pedido, parcela, condicao_pagto, vencto, valor_titulo, situacao)
values (1, 1, 4700901, 1, 1, sysdate + interval 30 day, 50, 0)
/

-- 2407 (011) and 2584 (015) report on the service order 2417001 of db/seed.sql; branch 1 for user 1 and a
-- subgroup of group 1.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2407, 'Relatório de Ordens de Serviço', 3, 'R', 0, 4, '2407.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2407, sysdate, 1)
/
insert ignore into sist_empresa_usuario (usuario, empresa, filial) values (1, 1, 1)
/
insert ignore into admm_sub_grupo (empresa, grupo, sub_grupo, nome) values (1, '1', '01', 'Porcelanato')
/

-- 2584 (015) reports on the service order of db/pending/011_seed.sql.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2584, 'Relatório de Ordens de Serviço', 3, 'R', 0, 4, '2584.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2584, sysdate, 1)
/

-- 043fin_seed.sql
-- The receivables screen opens from the main form's program box; a receivable title of customer 10
-- with one payment to query, cancel and reverse; a bank account that prints slips (cont_banco 756)
-- and the administrator's mail sender on the local SMTP server.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9502, 'Consulta de títulos a receber', 5, 'C', 0, 3, 'FormConsultaTituloReceber', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9502, sysdate, 1)
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, situacao, titulo_padrao, codigo_barras, conta_banco)
values (1, 1, '7001/1', sysdate, sysdate + interval 30 day, 500, 300, 10, 11, '7001', '75691234500000500001234567890123456789012345', '3')
/
insert ignore into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, data_sistema, tipo_baixa, valor_pago, juros, descontos, despesas, multa, valor_cartorio, filial_conta, conta, login)
values (1, 1, '7001/1', 10, sysdate, sysdate, 1, 200, 0, 0, 0, 0, 0, 1, 3, 1)
/
insert ignore into cont_banco (codigo, descricao, texto_local_pagto_1, instrucoes_1) values (756, 'Sicoob', 'Pagável em qualquer banco', 'Não receber após 30 dias')
/
insert ignore into cont_conta_banco (empresa, filial, codigo, nome, cnb, agencia, conta_corrente, modalidade_cobranca)
values (1, 1, 3, 'Sicoob Cobrança', 756, '3001', '12345', 1)
/
update sist_chat_contatos set smtp_email = '127.0.0.1', porta_smtp = '2525', ssl_email = 'N',
       usuario_email = 'admin@localhost', senha_email = null
 where contato = 'admin@localhost'
/

-- 043est_seed.sql
-- Stock, invoicing and report screens of 043: a service invoice with withholdings (March 2024),
-- a sale invoice for a final consumer, and production orders of white paint made from resin.
insert ignore into fisc_entrada_saida (empresa, filial, lancto, tipo_operacao, documento, serie, modelo, especie, data_docto, data_movto,
  emissao_propria, situacao, emitente, nat_operacao, nat_operacao_seq, valor_contabil, valor_mercadoria,
  retencao_pis, retencao_cofins, retencao_csll, retencao_irrf, base_iss, retencao_iss, observacao)
values (1, 1, 4303, 'E', 4303, '1', '55', 'NFS', date '2024-03-15', date '2024-03-15', 'N', 0, 500, '2102', 1, 1000, 1000,
  6.5, 30, 10, 15, 1000, 50, 'Manutenção')
/
insert ignore into admm_aviso (empresa, filial, aviso, fornecedor, docto_entrada, serie, data_entrada, data_emissao, situacao, nat_operacao,
  valor_nota, calcula_pis, calcula_cofins, calcula_csll, calcula_ir, calcula_piscofinscsll, valor_pis_cofins_csll)
values (1, 1, 4303, 500, 4303, '1', date '2024-03-15', date '2024-03-15', 0, '2102', 1000, 'N', 'S', 'N', 'S', 'S', 46.5)
/
insert ignore into fisc_entrada_saida (empresa, filial, lancto, tipo_operacao, documento, serie, modelo, especie, data_docto, data_movto,
  emissao_propria, situacao, emitente, nat_operacao, nat_operacao_seq, valor_contabil, valor_mercadoria, retencao_pis, observacao)
values (1, 1, 4304, 'E', 4304, '1', '55', 'NFS', date '2024-03-16', date '2024-03-16', 'N', 0, 500, '2102', 1, 200, 200, 1.3, 'Limpeza')
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, nat_operacao, entrada_saida, situacao, valor_nota, tipo_consumidor)
values (1, 1, 4305, '1', date '2024-03-20', 500, '6102', 'S', 0, 300, 1)
/
insert ignore into fisc_entrada_saida (empresa, filial, lancto, tipo_operacao, documento, serie, modelo, especie, data_docto, data_movto,
  emissao_propria, situacao, destinatario, nat_operacao, nat_operacao_seq, valor_contabil, valor_mercadoria, base_icms, aliquota_icms, valor_icms)
values (1, 1, 4305, 'S', 4305, '1', '55', 'NFE', date '2024-03-20', date '2024-03-20', 'S', 0, 500, '6102', 1, 300, 300, 300, 12, 36)
/
insert ignore into fisc_entrada_saida_produto (empresa, filial, lancto, produto, conta_custo, valor_contabil, base_icms, valor_icms)
values (1, 1, 4305, 'E4301', 4301, 300, 300, 36)
/
insert ignore into enge_ficha_padrao (empresa, produto, qtde_em_pecas) values (1, 'E4301', 100)
/
insert ignore into enge_ficha_padrao_mat (empresa, produto, sequencia, material, qtde) values (1, 'E4301', 1, 'E4303', 25)
/
insert ignore into enge_ordem_producao (empresa, filial, ordem, codigo, produto, qtde, qtde_prevista, qtde_produzida, situacao, data_inicio)
values (1, 1, 4310, 4310, 'E4301', 200, 200, 80, 0, date '2024-03-10')
/
insert ignore into enge_ordem_producao (empresa, filial, ordem, codigo, produto, qtde, qtde_prevista, qtde_produzida, situacao, data_inicio,
  data_fechamento, usuario_finalizacao)
values (1, 1, 4311, 4311, 'E4301', 100, 100, 100, 1, date '2024-03-05', date '2024-03-12', 1)
/
insert ignore into enge_ordem_producao_mp (empresa, filial, ordem_producao, sequencia, materia_prima, qtde_necessaria, qtde_consumida,
  valor_custo, fornecedor, lote_fornecedor)
values (1, 1, 4310, 1, 'E4303', 50, 20, 7.5, 500, 'R-77')
/
insert ignore into enge_ordem_producao_mp (empresa, filial, ordem_producao, sequencia, materia_prima, qtde_necessaria, qtde_consumida,
  valor_custo, fornecedor, lote_fornecedor)
values (1, 1, 4311, 1, 'E4303', 25, 25, 7.5, 500, 'R-76')
/

-- 043rel_seed.sql
-- The tree reports of payables (2425) and receivables (952): receivables of two clients and
-- payables of one supplier due in March and April 2031; one of each is cancelled.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2425, 'Relatório de contas a pagar', 4, 'P', 0, 3, 'FormRelContasPagar', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2425, sysdate, 1)
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, repres, moeda, cobranca, situacao)
values (1, 1, 'R952-1', date '2031-02-20', date '2031-03-10', 100, 100, 10, 40, 1, 1, 0)
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, repres, moeda, cobranca, situacao)
values (1, 1, 'R952-2', date '2031-02-25', date '2031-03-20', 250, 200, 500, 40, 1, 1, 1)
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, repres, moeda, cobranca, situacao)
values (1, 1, 'R952-3', date '2031-03-05', date '2031-04-15', 400, 400, 10, 40, 1, 1, 0)
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, repres, moeda, cobranca, situacao, data_cancto)
values (1, 1, 'R952-4', date '2031-03-05', date '2031-04-16', 900, 900, 10, 40, 1, 1, 0, date '2031-03-06')
/

-- 049_seed.sql
-- 049 DorriRia: product registration as program 4900 (DorriRia.exe, type 4) for the administrator's
-- profile.

insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4900, 'Cadastro de produtos', 3, 'P', 0, 4, 'DorriRia.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 4900, sysdate, 1)
/

-- Two screws of company 1, the first with a variant, a similar product, a supplier with his code,
-- a receipt from him and stock in branch 1; a third product that takes the copied similars. User
-- 2 (consulta) may not save products (user parameter 14).
insert ignore into enge_produto_mestre (empresa, codigo, descricao, data_cadastro, tipo_produto)
values (1, '4901', 'Parafuso sextavado 1/4', sysdate, 1)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, data_cadastro, tipo_produto)
values (1, '4902', 'Parafuso sextavado 5/16', sysdate, 1)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, data_cadastro, tipo_produto)
values (1, '4903', 'Porca sextavada 1/4', sysdate, 1)
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao, cor)
values (1, '4901.1', '4901', 'Parafuso sextavado 1/4 zincado', 'ZN')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao)
values (1, '4901', '4901', 'Parafuso sextavado 1/4')
/
insert ignore into enge_produto_similar (empresa, produto, similar, qualidade) values (1, '4901', '4902', 'Igual')
/
insert ignore into sist_correntista (codigo, nome, cidade) values (4900100, 'Fixadores Sul Ltda', 4106902)
/
insert ignore into cpag_fornecedor (codigo, lote_minimo, dias_entrega) values (4900100, 100, 5)
/
insert ignore into admm_produto_fornecedor (empresa, produto, fornecedor, codigo_fabricante, data)
values (1, '4901', 4900100, 'FS-14', sysdate)
/
insert ignore into admm_aviso (empresa, filial, aviso, fornecedor, docto_entrada, serie, data_entrada, situacao)
values (1, 1, 4901, 4900100, 1234, '1', sysdate, 0)
/
insert ignore into admm_aviso_itens (empresa, filial, aviso, item, produto, qtde, preco_unitario, valor_total)
values (1, 1, 4901, 1, '4901', 100, 0.35, 35)
/
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde, preco_ult_compra)
values (1, 1, 1, '4901', 100, 0.35)
/
insert ignore into sist_parametro_usuario (usuario, campo, valor) values (2, 14, 'S')
/

-- 001 (places), 024 (OFX import) and 042 (PDV exchange) as programs of the main form (type 4).
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9001, 'Central de Controle', 3, 'P', 0, 4, 'WindowsFormsApplication1.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9024, 'Importação de extrato OFX', 3, 'P', 0, 4, 'WindowsFormsApplication2.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9042, 'Integração PDV', 3, 'P', 0, 4, 'webservice.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9001, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9024, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9042, sysdate, 1)
/

-- The other parts built as their own executables, as programs of the main form (type 4).
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2362, 'Relatório de Vendas no Período (contratos)', 3, 'P', 0, 4, '2362.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9016, 'Atualizador Belvebex', 3, 'P', 0, 4, 'RoboBelvebex.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9017, 'Impressão de boleto', 3, 'P', 0, 4, 'Boleto.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9020, 'Download de XML de NF-e', 3, 'P', 0, 4, 'DownloadXml.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9021, 'Envio de e-mail', 3, 'P', 0, 4, 'sendmail.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9023, 'Importação de XML de NF-e', 3, 'P', 0, 4, 'ImportaXmlNFe.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9030, 'Geração de GNRE', 3, 'P', 0, 4, 'GeraGnre.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9031, 'Replicação da loja web', 3, 'P', 0, 4, 'pedidoweb.exe', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9044, 'Manifesto de notas recebidas', 3, 'P', 0, 4, 'BelvebexCompras.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2362, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9016, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9017, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9020, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9021, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9023, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9030, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9031, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9044, sysdate, 1)
/

-- Boleto.exe (017): parameter 998 lists the bank accounts of every branch ('S') or of the
-- current one; parameter 1035 is the default account for slips (0 = none).
insert ignore into sist_parametro (campo, descricao, valor_padrao) values (998, 'Boleto lista as contas bancárias de todas as filiais', 'S')
/
insert ignore into sist_parametro (campo, descricao, valor_padrao) values (1035, 'Conta bancária padrão para boleto', '0')
/
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 998, 'S')
/
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 1035, '3')
/

-- 2362 (009): two contracts of this month, one active for Mercado Bom Preço (billed to Padaria
-- Central) and one inactive for a customer of the economic group Grupo Sul, each with a revenue
-- and an expense; only the first contract's entries are paid.

insert ignore into sist_correntista (codigo, nome, cidade, grupo_economico) values (2362100, 'Construtora Sul Ltda', 4106902, 1)
/
insert ignore into coml_cliente (codigo) values (2362100)
/
insert ignore into coml_contrato (empresa, filial, codigo, data_contrato, cliente, produto, descricao, situacao)
values (1, 1, 2362001, curdate(), '2334100', 'P2334A', 'Fornecimento de café', 1)
/
insert ignore into coml_contrato (empresa, filial, codigo, data_contrato, cliente, produto, descricao, situacao)
values (1, 1, 2362002, curdate(), '2362100', 'P2334B', 'Fornecimento de açúcar', 2)
/
insert ignore into coml_contrato_lancamento (empresa, filial, contrato, lancamento, pedido, proposta, emissao, tipo_registro, cliente_fatura, valor, valor_pago, data_pagamento)
values (1, 1, 2362001, 1, 501, 901, curdate(), 'R', 2334101, 1000, 1000, curdate())
/
insert ignore into coml_contrato_lancamento (empresa, filial, contrato, lancamento, pedido, proposta, emissao, tipo_registro, tipo_despesa, fixo_variavel, valor, valor_pago, data_pagamento)
values (1, 1, 2362001, 2, 501, 901, curdate(), 'D', 'Mão de obra', 'V', 400, 400, curdate())
/
insert ignore into coml_contrato_lancamento (empresa, filial, contrato, lancamento, pedido, proposta, emissao, tipo_registro, valor, valor_pago)
values (1, 1, 2362002, 1, 502, 902, curdate(), 'R', 3000, 0)
/
insert ignore into coml_contrato_lancamento (empresa, filial, contrato, lancamento, pedido, proposta, emissao, tipo_registro, tipo_despesa, fixo_variavel, valor, valor_pago)
values (1, 1, 2362002, 2, 502, 902, curdate(), 'D', 'Aluguel de equipamento', 'F', 600, 0)
/

-- The payables tree report (2425): payables of supplier 20 due in March and April 2031; the last
-- one is cancelled.
insert ignore into cpag_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, fornecedor, moeda, situacao, obs)
values (1, 1, 'P2425-1', date '2031-02-20', date '2031-03-10', 100, 100, 20, 1, 0, 'Frete de fevereiro')
/
insert ignore into cpag_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, fornecedor, moeda, situacao)
values (1, 1, 'P2425-2', date '2031-02-25', date '2031-03-20', 250, 200, 20, 1, 1)
/
insert ignore into cpag_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, fornecedor, moeda, situacao)
values (1, 1, 'P2425-3', date '2031-03-05', date '2031-04-15', 400, 400, 20, 1, 0)
/
insert ignore into cpag_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, fornecedor, moeda, situacao, data_cancto)
values (1, 1, 'P2425-4', date '2031-03-05', date '2031-04-16', 900, 900, 20, 1, 0, date '2031-03-06')
/

-- 005_seed.sql
-- 2328 (005): forecast and expense payables of supplier 700 due this month, and a notice of the
-- same supplier that a forecast is confirmed against.

insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2328, 'Efetivação de títulos previstos', 3, 'P', 0, 4, '2328.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2328, sysdate, 1)
/
insert ignore into cpag_titulo_tipo (codigo, nome) values (6, 'Despesas')
/
insert ignore into cpag_titulo_tipo (codigo, nome) values (99, 'Previsto')
/
insert ignore into crec_titulo_situacao (codigo, nome) values (0, 'Em aberto')
/
insert ignore into crec_titulo_situacao (codigo, nome) values (20, 'Cancelado')
/
insert ignore into cpag_titulo (empresa, filial, titulo, emissao, vencto, situacao, valor, saldo, fornecedor, tipo_titulo, moeda)
values (1, 1, 'PREV-2328-1', curdate(), curdate(), 0, 150, 150, 700, 99, 1)
/
insert ignore into cpag_titulo (empresa, filial, titulo, emissao, vencto, situacao, valor, saldo, fornecedor, tipo_titulo, moeda)
values (1, 1, 'PREV-2328-2', curdate(), curdate(), 0, 80, 80, 700, 99, 1)
/
insert ignore into cpag_titulo (empresa, filial, titulo, emissao, vencto, situacao, valor, saldo, fornecedor, tipo_titulo, moeda)
values (1, 1, 'DESP-2328-1', curdate(), curdate(), 0, 45, 45, 700, 6, 1)
/
insert ignore into admm_aviso (empresa, filial, aviso, fornecedor, docto_entrada, serie, data_entrada, data_emissao, situacao, valor_nota)
values (1, 1, 2328001, 700, 5503, '1', curdate(), curdate(), 0, 150)
/

-- 008_seed.sql
-- 2339 (008), lots by order: program 2339, an order of 10 of product P2339A at 2.50 without
-- lots, a quote whose item has its lot, an order of 7 and a quote of 2 (its item with its lot)
-- whose lots the save tests give, and the product's three lots in stock (6, 8 and 5).

insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2339, 'Produção de Apontamento por Lote', 3, 'R', 0, 4, '2339.exe', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 2339, sysdate, 1)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, tipo_venda, tipo_pedido, valor)
values (1, 1, 2339001, 10, sysdate, 0, 'P', 2, 25)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, tipo_venda, tipo_pedido, valor)
values (1, 1, 2339002, 10, sysdate, 0, 'O', 3, 10)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, preco_unitario, valor_item, unidade_venda, usuario, faturar)
select 1, 1, 2339001, 'P2339A', 'Produto com lote', 10, 2.5, 25, 'UN', 'ADMIN', 'S' from dual
 where not exists (select 1 from coml_pedido_itens where pedido = 2339001)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, tipo_venda, tipo_pedido, valor)
values (1, 1, 2339003, 10, sysdate, 0, 'P', 2, 17.5)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, preco_unitario, valor_item, unidade_venda, usuario, faturar)
select 1, 1, 2339003, 'P2339A', 'Produto com lote', 7, 2.5, 17.5, 'UN', 'ADMIN', 'S' from dual
 where not exists (select 1 from coml_pedido_itens where pedido = 2339003)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, preco_unitario, valor_item, unidade_venda, usuario, faturar, lote_estoque, lote_validade)
select 1, 1, 2339002, 'P2339A', 'Produto com lote', 4, 2.5, 10, 'UN', 'ADMIN', 'S', 'L2', curdate() + interval 60 day from dual
 where not exists (select 1 from coml_pedido_itens where pedido = 2339002)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, tipo_venda, tipo_pedido, valor)
values (1, 1, 2339004, 10, sysdate, 0, 'O', 3, 5)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, preco_unitario, valor_item, unidade_venda, usuario, faturar, lote_estoque, lote_validade)
select 1, 1, 2339004, 'P2339A', 'Produto com lote', 2, 2.5, 5, 'UN', 'ADMIN', 'S', 'L2', curdate() + interval 60 day from dual
 where not exists (select 1 from coml_pedido_itens where pedido = 2339004)
/
insert ignore into esto_lote (empresa, filial, produto, lote, qtde, fabricacao, validade)
values (1, 1, 'P2339A', 'L1', 6, curdate() - interval 30 day, curdate() + interval 30 day)
/
insert ignore into esto_lote (empresa, filial, produto, lote, qtde, fabricacao, validade)
values (1, 1, 'P2339A', 'L2', 8, curdate() - interval 20 day, curdate() + interval 60 day)
/
insert ignore into esto_lote (empresa, filial, produto, lote, qtde, fabricacao, validade)
values (1, 1, 'P2339A', 'L3', 5, curdate() - interval 10 day, curdate() + interval 90 day)
/

-- 043recv_seed.sql
-- 043 FormConsultaTituloReceber: the Oracle Forms programs its buttons start (Novo Titulo 766,
-- Receber Titulos 723 with the current title, Anuência / Pendência / Recibo 1047), for profile 1.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (766, 'Novo título a receber', 5, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (723, 'Recebimento de títulos', 5, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1047, 'Anuência / Pendência / Recibo', 5, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 766, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 723, sysdate, 1)
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 1047, sysdate, 1)
/

-- 043ana_seed.sql
-- 043 FormAnaliseFinanceira (294): a receipt of 500 and a payment of 200 (on cost account 11)
-- made today, so the analysis has a month with both.

insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, nota_fiscal, serie, cliente, situacao)
values (1, 1, 'AF-R1', sysdate, sysdate, 500, 0, 77, '1', 10, 2)
/
insert ignore into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, data_sistema, valor_titulo, valor_pago, historico, filial_conta, conta)
select 1, 1, 'AF-R1', 10, sysdate, sysdate, 500, 500, 'Recebimento AF-R1', 1, '1' from dual
 where not exists (select 1 from crec_titulo_pagto where empresa = 1 and filial = 1 and titulo = 'AF-R1')
/
insert ignore into cpag_titulo (empresa, filial, titulo, titulo_padrao, emissao, vencto, situacao, valor, saldo, fornecedor, moeda, total_nota)
values (1, 1, 'AF-P1', 'AF-P1', sysdate, sysdate, 11, 200, 0, 20, 1, 200)
/
insert ignore into cpag_titulo_conta_custo (empresa, filial, titulo, conta_custo, percentual)
values (1, 1, 'AF-P1', 11, 100)
/
insert ignore into cpag_titulo_pagto (empresa, filial, titulo, data_baixa, data_sistema, valor_pago, historico, fornecedor, filial_conta, conta)
select 1, 1, 'AF-P1', sysdate, sysdate, 200, 'Pagamento AF-P1', 20, 1, 1 from dual
 where not exists (select 1 from cpag_titulo_pagto where empresa = 1 and filial = 1 and titulo = 'AF-P1')
/

-- 048b_seed.sql
-- The customer of the NF-e sender's notes 101 and 102 (048), with the address its DANFE mail goes to.
insert ignore into sist_correntista (codigo, nome, nome_fantasia, cpf_cnpj, cidade) values (1, 'CLIENTE TESTE LTDA', 'CLIENTE TESTE', '11222333000181', 3550308)
/
insert ignore into coml_cliente (codigo, email_nfe) values (1, 'cliente@example.com')
/
-- User 25, the one user for whom the sender keeps its utilities tab (signing, protNFe, voiding).
insert ignore into sist_usuario (codigo, login, nome_usuario, senha, email, empresa, filial, ativo, perfil_acesso, meuestilo)
values (25, 'suporte', 'Suporte NF-e', f_senha_user('suporte', 'E'), 'suporte@localhost', 1, 1, 'S', 1, 1)
/
insert ignore into sist_empresa_usuario (usuario, empresa, filial) values (25, 1, 1)
/

-- 043arv_seed.sql
-- Two employees of company 1/1 with the payrolls of March and April 2031, for the payroll tree report (2218).

insert ignore into rhum_cargo (codigo, descricao) values (1, 'Vendedor')
/
insert ignore into rhum_funcionario (empresa, filial, matricula, nome, data_admissao, cargo) values (1, 1, 101, 'ANA', date '2020-01-02', 1)
/
insert ignore into rhum_funcionario (empresa, filial, matricula, nome, data_admissao, cargo) values (1, 1, 102, 'BRUNO', date '2021-05-03', 1)
/
insert ignore into rhum_eventos (empresa, filial, codigo, descricao) values (1, 1, 1, 'Salario')
/
insert ignore into rhum_eventos (empresa, filial, codigo, descricao) values (1, 1, 2, 'INSS')
/
insert ignore into rhum_folha (empresa, filial, funcionario, data)
select 1, 1, f.matricula, m.data from rhum_funcionario f, (select date '2031-03-01' data from dual union all select date '2031-04-01' from dual) m
/
insert ignore into rhum_folha_eventos (empresa, filial, funcionario, data, evento, referencia, vencimento, desconto)
select 1, 1, funcionario, data, 1, 30, decode(funcionario, 101, 1000, 2000), null from rhum_folha
/
insert ignore into rhum_folha_eventos (empresa, filial, funcionario, data, evento, referencia, vencimento, desconto)
select 1, 1, funcionario, data, 2, 8, null, decode(funcionario, 101, 80, 160) from rhum_folha
/

-- 043arv_notas_seed.sql
-- Needs the columns coml_nota.tipo_nota and coml_nota_itens.descricao (and the others the
-- invoicing report reads) in db/schema.sql.

-- Two sale notes of May 2031 (one per representative) for the invoicing tree report (217).
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, repres, nat_operacao, entrada_saida, situacao, tipo_nota, valor_nota, valor_item_produto)
values (1, 1, 217001, '1', date '2031-05-10', 2334100, 40, '5102', 'S', 0, 1, 110, 100)
/
insert ignore into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, descricao, qtde, preco_unitario, valor_item, valor_ipi)
values (1, 1, 217001, '1', '1001', 'Piso 60x60', 2, 50, 100, 10)
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, repres, nat_operacao, entrada_saida, situacao, tipo_nota, valor_nota, valor_item_produto)
values (1, 1, 217002, '1', date '2031-05-20', 2334100, 50, '5102', 'S', 0, 1, 200, 200)
/
insert ignore into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, descricao, qtde, preco_unitario, valor_item)
values (1, 1, 217002, '1', '1002', 'Piso 45x45', 1, 200, 200)
/

-- 043est2_seed.sql
-- An order for production: schedule OP43, carried by supplier 20, a white paint of 30 x 20.
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao, cor, comprimento, largura)
values (1, 'E43OP', 'E43A', 'Tinta acrílica branca sob medida', 'BR', '30', '20')
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, transp, op, inicio_producao, previsao_coleta, valor_frete, obs, obs_frete)
values (1, 1, 4390, 10, trunc(sysdate) - interval 2 day, 0, 20, 'OP43', trunc(sysdate), trunc(sysdate) + interval 5 day, 150, 'Entregar pela manhã', 'FOB')
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, qtde, unidade_venda, descricao, ordem_producao, obs)
values (1, 1, 4390, 'E43OP', 3, 'LT', 'Tinta branca sob medida', '4390-1', 'Embalar em caixa')
/
-- A product of no family and no lot control, with no stock yet, for the stock movement entry.
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso, grupo, sub_grupo, controla_lote, pilha)
values (1, 'E43M', 'Massa corrida', 'V', 'LT', '43', '1', 'N', 43)
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'E43MV', 'E43M', 'Massa corrida 25kg')
/

-- Programs the code starts by number: FormFood's table order (2500) opens the retail order screen,
-- which reads the held table; 022's order cancel (9022, its Administrativo button); the others name
-- modules of the Oracle Forms runtime (type 1): 047's Financeiro (7007), the store order's fiscal
-- coupon (2401), production (2582) and load order (568), a new payable title (339) and its payment
-- (713, with the chosen title).
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2500, 'Pedido da comanda / mesa', 7, 'P', 0, 3, 'FormPedidoVarejo', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9022, 'Cancelamento de pedido', 7, 'P', 0, 3, 'FormCancelaPedido', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (7007, 'Financeiro', 5, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2401, 'Cupom fiscal', 7, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2582, 'Produção', 7, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (568, 'Ordem de carga', 7, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (339, 'Novo título a pagar', 5, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (713, 'Pagamento de títulos', 5, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where codigo in (2500, 9022, 7007, 2401, 2582, 568, 339, 713)
/
