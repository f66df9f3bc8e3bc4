DELIMITER /

-- The accounting views of the main program (type 3: forms inside Belvebex.exe).
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9521, 'DRE gerencial por plano de custos', 5, 'C', 0, 3, 'FormDRE', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9522, 'DRE contábil e financeira, balanço', 5, 'C', 0, 3, 'FormDREContabil', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9523, 'Exportação para a contabilidade', 5, 'C', 0, 3, 'FormExpContabil', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9524, 'Fluxo de caixa realizado', 5, 'C', 0, 3, 'FormFluxoRealizado', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where codigo between 9521 and 9524
/

-- Card receipts not yet credited: one without its fee, one with it (FormControleCartao, 232).
insert ignore into crec_cartao (empresa, filial, codigo, data, data_prevista, tipo, cliente, titulo, pedido, nota_fiscal, valor_pagto, valor_taxa)
values (1, 1, 9001, date '2019-03-05', date '2019-04-05', 'C', 10, 'CT-9001', null, 9001, 100, null)
/
insert ignore into crec_cartao (empresa, filial, codigo, data, data_prevista, tipo, cliente, titulo, pedido, nota_fiscal, valor_pagto, valor_taxa)
values (1, 1, 9002, date '2019-03-06', date '2019-03-07', 'D', 10, 'CT-9002', null, 9002, 50, 2)
/

-- March and April 2019 of company 1, branch 1, for the export to accounting (9523) and the
-- realised cash flow (9524). A receipt of title CT-R1 (its whole value on cost account 21), a
-- payment of CT-P1 (on 11), a payment of CT-P2 without a cost split, a bank fee with neither a
-- title nor a cost account, and in April a fee booked straight to cost account 11.
insert ignore into crec_tipo_baixa (codigo, descricao, contabiliza) values (91, 'Baixa contabilizada', 'S')
/
insert ignore into cust_plano_contas (empresa, codigo, titulo, conta_pai, nivel, receita_despesa) values (1, 2, 'Receitas', null, 1, 'R')
/
insert ignore into cust_plano_contas (empresa, codigo, titulo, conta_pai, nivel, receita_despesa) values (1, 21, 'Vendas', 2, 2, 'R')
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, situacao, nota_fiscal)
values (1, 1, 'CT-R1', date '2019-03-01', date '2019-03-10', 300, 0, 10, 1, 8001)
/
insert ignore into crec_titulo_conta_custo (empresa, filial, titulo, conta_custo, percentual) values (1, 1, 'CT-R1', 21, 100)
/
insert into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, data_contabil, tipo_baixa, valor_titulo, juros, descontos, valor_pago, conta, filial_conta)
select 1, 1, 'CT-R1', 10, date '2019-03-10', date '2019-03-10', '91', 300, 5, 0, 305, '2', 1 from dual
 where not exists (select 1 from crec_titulo_pagto where empresa = 1 and filial = 1 and titulo = 'CT-R1')
/
insert ignore into cpag_titulo (empresa, filial, titulo, emissao, vencto, situacao, valor, saldo, fornecedor, moeda, total_nota, nota_fiscal)
values (1, 1, 'CT-P1', date '2019-03-01', date '2019-03-12', 1, 120, 0, 20, 1, 120, 7001)
/
insert ignore into cpag_titulo (empresa, filial, titulo, emissao, vencto, situacao, valor, saldo, fornecedor, moeda, total_nota)
values (1, 1, 'CT-P2', date '2019-03-01', date '2019-03-15', 1, 30, 0, 20, 1, 30)
/
insert ignore into cpag_titulo_conta_custo (empresa, filial, titulo, conta_custo, percentual) values (1, 1, 'CT-P1', 11, 100)
/
insert ignore into cpag_titulo_pagto (empresa, filial, titulo, data_baixa, data_sistema, tipo_baixa, valor_pago, fornecedor, conta, filial_conta)
values (1, 1, 'CT-P1', date '2019-03-12', date '2019-03-12', 91, 120, 20, 2, 1)
/
insert ignore into cpag_titulo_pagto (empresa, filial, titulo, data_baixa, data_sistema, tipo_baixa, valor_pago, fornecedor, conta, filial_conta)
values (1, 1, 'CT-P2', date '2019-03-15', date '2019-03-15', 1, 30, 20, 2, 1)
/
insert ignore into cpag_movto_conta (empresa, filial, codigo, conta, valor, emissao, historico, titulo, conta_custo)
values (1, 1, 902101, 2, 305, date '2019-03-10', 'Recebimento CT-R1', 'CT-R1', null)
/
insert ignore into cpag_movto_conta (empresa, filial, codigo, conta, valor, emissao, historico, titulo, conta_custo)
values (1, 1, 902102, 2, -120, date '2019-03-12', 'Pagamento CT-P1', 'CT-P1', null)
/
insert ignore into cpag_movto_conta (empresa, filial, codigo, conta, valor, emissao, historico, titulo, conta_custo)
values (1, 1, 902103, 2, -30, date '2019-03-15', 'Pagamento CT-P2', 'CT-P2', null)
/
insert ignore into cpag_movto_conta (empresa, filial, codigo, conta, valor, emissao, historico, titulo, conta_custo)
values (1, 1, 902104, 2, -10, date '2019-03-20', 'Tarifa bancária', null, null)
/
insert ignore into cpag_movto_conta (empresa, filial, codigo, conta, valor, emissao, historico, titulo, conta_custo)
values (1, 1, 902105, 2, -5, date '2019-04-02', 'Energia debitada em conta', null, 11)
/

-- The income statement by cost plan (9521): a sector, a gross-revenue account at the third level
-- and a receivable due in March 2019 split on it.
insert ignore into cust_plano_contas_setor (empresa, setor, descricao) values (1, 1, 'Comercial')
/
insert ignore into cust_plano_contas (empresa, codigo, titulo, conta_pai, nivel, receita_despesa, setor, tipo_dre) values (1, 211, 'Venda de tintas', 21, 3, 'R', 1, 1)
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, cliente, situacao)
values (1, 1, 'CT-R3', date '2019-02-20', date '2019-03-20', 500, 500, 10, 0)
/
insert ignore into crec_titulo_conta_custo (empresa, filial, titulo, conta_custo, percentual) values (1, 1, 'CT-R3', 211, 100)
/
