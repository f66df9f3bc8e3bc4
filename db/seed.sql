-- The plainest rows that log in and let each program's jobs run.
DELIMITER /

insert into sist_empresa (empresa, filial, razao_social, fantasia, cnpj, cidade)
values (1, 1, 'Belvebex Tecnologia Ltda', 'Belvebex', '00000000000191', 4106902)
/

insert into sist_usuario (codigo, login, nome_usuario, senha, email, empresa, filial, ativo)
values (1, 'ADMIN', 'Administrador', 'admin', 'admin@localhost', 1, 1, 'S')
/

insert into sist_colunas (campo, titulo) values ('FANTASIA', 'Nome Fantasia')
/

-- Parameter 920 (company 1): ImportaXmlNFe stores the lot fields (RASTRO) of the NF-e it loads.
insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 0, 920, 'S')
/

-- The plainest rows that fill each lookup list of ComboBelvebex for company 1, branch 1.
insert into enge_produto_cor (empresa, cor, descricao, ativo) values (1, 'AZ', 'Azul', 'S')
/
insert into enge_produto_cor (empresa, cor, descricao, ativo) values (1, 'BR', 'Branco', 'S')
/
insert into enge_produto_marca (empresa, codigo, descricao) values (1, 1, 'Marca Própria')
/
insert into sist_unidade (unidade, nome) values ('UN', 'Unidade')
/
insert into sist_unidade (unidade, nome) values ('KG', 'Quilograma')
/
insert into enge_produto_classif (empresa, classificacao, descricao) values (1, 'A', 'Primeira')
/
insert into enge_produto_tipo (codigo, descricao) values (1, 'Acabado')
/
insert into enge_produto_tipo (codigo, descricao) values (2, 'Matéria-prima')
/
insert into esto_tipo (estoque, nome, permite_movto) values (1, 'Almoxarifado', 'S')
/
insert into esto_tipo (estoque, nome, permite_movto) values (99, 'Bloqueado', 'N')
/
insert into esto_operacao (codigo, nome, permitir_movto_usuario) values (1, 'Entrada', 'S')
/
insert into esto_operacao (codigo, nome, permitir_movto_usuario) values (2, 'Saída', 'S')
/
insert into rhum_setor (empresa, codigo, descricao) values (1, 1, 'Produção')
/
insert into admm_familia_produto (empresa, codigo, nome) values (1, 1, 'Revestimentos')
/
insert into admm_grupo (empresa, codigo, nome) values (1, '1', 'Pisos')
/
insert into admm_sub_grupo (empresa, grupo, sub_grupo, nome) values (1, '1', '10', 'Cerâmicos')
/
insert into enge_colecao (codigo, nome) values (1, 'Verão')
/
insert into enge_linha (colecao, linha, descricao) values (1, 1, 'Praia')
/
insert into cust_plano_contas (empresa, codigo, titulo, conta_pai, nivel) values (1, 1, 'Despesas', null, 1)
/
insert into cust_plano_contas (empresa, codigo, titulo, conta_pai, nivel) values (1, 11, 'Energia', 1, 2)
/
insert into fisc_classif_fiscal (codigo, descricao, reduzido) values ('6907.21.00', 'Ladrilhos cerâmicos', '1')
/
insert into fisc_classif_fiscal (codigo, descricao, reduzido) values ('6907', 'Capítulo', null)
/
insert into fisc_classif_fiscal_extipi (classif_fiscal, codigo_ex, descricao) values ('6907.21.00', '01', 'Ex 01')
/
insert into enge_material_tipo (empresa, codigo, descricao, dureza) values (1, 1, 'Aço 1045', '58 HRC')
/
insert into cont_niveis (empresa, nivel, tamanho) values (1, 1, 1)
/
insert into cont_niveis (empresa, nivel, tamanho) values (1, 2, 2)
/
insert into cont_plano_contas (empresa, codigo, titulo, nivel) values (1, 1, 'Ativo', 1)
/
insert into cont_plano_contas (empresa, codigo, titulo, nivel) values (1, 101, 'Caixa', 2)
/
insert into crec_cobranca (codigo, nome) values (1, 'Carteira')
/
insert into cont_historico_contabil (empresa, codigo, descricao) values (1, 1, 'Pagamento de fornecedor')
/
insert into esto_pilha (empresa, filial, pilha, descricao, rua, prateleira) values (1, 1, 1, 'Pilha 1', 'A', '3')
/
insert into enge_grau_dificuldade (codigo, descricao) values (1, 'Fácil')
/
insert into enge_produto_genero (codigo, descricao) values ('00', 'Serviço')
/
insert into fisc_nat_operacao (codigo, sequencial, descricao, tipo_nota) values (5101, 1, 'Venda', 1)
/
insert into crec_titulo_situacao (codigo, nome) values (1, 'Aberto')
/
insert into crec_titulo_situacao (codigo, nome) values (2, 'Liquidado')
/
insert into sist_grupo_economico (codigo, descricao) values (1, 'Grupo Sul')
/
insert into sist_estado (codigo, descricao, sigla) values (41, 'Paraná', 'PR')
/
insert into sist_cidade (codigo, descricao, estado) values (4106902, 'Curitiba', 41)
/
insert into fisc_atividade_municipal (municipio, codigo, descricao) values (4106902, '0107', 'Suporte técnico')
/
insert into sist_correntista (codigo, nome, cidade) values (10, 'Cliente Teste', 4106902)
/
insert into sist_correntista (codigo, nome, cidade) values (20, 'Transportes Teste', 4106902)
/
insert into sist_correntista (codigo, nome, cidade, baixa) values (30, 'Correntista Baixado', 4106902, sysdate)
/
insert into sist_correntista (codigo, nome, cidade) values (40, 'Vendedor Teste', 4106902)
/
insert into sist_correntista (codigo, nome, cidade) values (50, 'Supervisor Teste', 4106902)
/
insert into sist_correntista_empresa (correntista, empresa) values (50, 1)
/
insert into coml_cliente (codigo) values (10)
/
insert into coml_cliente (codigo, baixa) values (30, sysdate)
/
insert into cpag_fornecedor (codigo, tipo) values (20, 0)
/
insert into cpag_fornecedor (codigo, tipo) values (10, 1)
/
insert into coml_repres (codigo, tipo) values (40, 'R')
/
insert into coml_repres (codigo, tipo) values (50, 'S')
/
insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao) values (1, 1, 1, 10, 40, sysdate - interval 10 day)
/
insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao) values (1, 1, 2, 10, 50, sysdate - interval 40 day)
/
insert into cust_produto_venda_mestre (empresa, filial, tabela, nome) values (1, 1, 5, 'Atacado')
/
insert into cust_produto_venda_mestre (empresa, filial, tabela, nome, data_baixa) values (1, 1, 6, 'Antiga', sysdate)
/
insert into enge_maquina (empresa, codigo, descricao) values (1, 1, 'Prensa')
/
insert into cont_banco (codigo, descricao) values (1, 'Banco do Brasil')
/
insert into cont_banco (codigo, descricao) values (341, 'Itaú')
/
insert into cpag_tipo_fornecedor (codigo, descricao) values (1, 'Matéria-prima')
/
insert into cpag_modalidade_fornecedor (codigo, descricao) values (1, 'Nacional')
/
insert into coml_condicoes_pagto (empresa, codigo, descricao) values (1, 1, 'À vista')
/
insert into cpag_veiculo (placa, nome_motorista) values ('ABC1234', 'José')
/
insert into coml_regiao (regiao, nome) values (1, 'Sul')
/
insert into cont_banco_layout_padrao (banco, tipo, campo, descricao, tipo_conteudo, tamanho) values (341, 1, 'NOSSONUM', 'Nosso número', 'N', 8)
/
insert into crec_tipo_movto_retorno (cnb, codigo, nome) values (341, 2, 'Entrada confirmada')
/
insert into sist_tipo_negocio (codigo, descricao) values (1, 'Indústria')
/
insert into cont_conta_banco (empresa, filial, codigo, nome, cnb) values (1, 1, 1, 'Caixa', 0)
/
insert into cont_conta_banco (empresa, filial, codigo, nome, cnb) values (1, 1, 2, 'Itaú Movimento', 341)
/
insert into sist_moeda (codigo, sigla) values (1, 'R$')
/
insert into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, familia_produto, grupo) values (1, 'M1', 'Piso', 'V', 1, '1')
/
insert into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, familia_produto, grupo) values (1, 'M2', 'Argila', 'A', 1, null)
/
insert into enge_produto_mestre (empresa, codigo, descricao, tipo_produto) values (1, 'M3', 'Instalação', 'S')
/
insert into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '1001', 'M1', 'Piso 60x60')
/
insert into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '1002', 'M1', 'Piso 45x45')
/
insert into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '2001', 'M2', 'Argila vermelha')
/
insert into enge_produto (empresa, produto, produto_mestre, descricao) values (1, '3001', 'M3', 'Assentamento')
/
insert into cust_produto_venda (empresa, filial, codigo_tabela, produto, valor_liquido) values (1, 0, 0, '1001', 1234.5)
/
delete from atualizacao.tabela_erros where codigo = 1
/
insert into atualizacao.tabela_erros (codigo, descricao) values (1, 'XML sem protocolo')
/
