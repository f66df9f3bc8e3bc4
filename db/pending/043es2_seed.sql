DELIMITER /

-- The management report (1957): one company's movements of February 2029 (and one of March
-- 2029, outside that month): invoices (one cancelled), an order, a purchase, a payment, receipts.
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, entrada_saida, situacao, valor_nota)
values (1, 1, 195701, '1', date '2029-02-03', 10, 'S', 0, 100)
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, entrada_saida, situacao, valor_nota)
values (1, 1, 195702, '1', date '2029-02-03', 10, 'S', 1, 50)
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, entrada_saida, situacao, valor_nota)
values (1, 1, 195703, '1', date '2029-02-10', 500, 'S', 0, 200)
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, entrada_saida, situacao, valor_nota)
values (1, 1, 195704, '1', date '2029-03-01', 10, 'S', 0, 999)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, emissao, situacao, valor)
values (1, 1, 195701, 10, date '2029-02-03', '0', 80)
/
insert ignore into fisc_entrada_saida (empresa, filial, lancto, tipo_operacao, data_movto, emitente, valor_contabil)
values (1, 1, 195701, 'E', date '2029-02-10', 20, 300)
/
insert ignore into cpag_titulo_pagto (empresa, filial, titulo, data_baixa, fornecedor, valor_pago)
values (1, 1, 'P1957-1', date '2029-02-10', 20, 40)
/
insert ignore into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, valor_pago)
values (1, 1, 'R1957-1', 10, date '2029-02-20', 70)
/
insert ignore into crec_titulo_pagto (empresa, filial, titulo, cliente, data_baixa, valor_pago)
values (1, 1, 'R1957-2', 500, date '2029-02-20', 5)
/

-- The parameters of the report 4622 (type 5: FormRelatorio builds a field for each, in sequence):
-- two dates (first and last day of the month), the supplier list, a situation from its own
-- query, a text and the supplier types to tick.
insert ignore into sist_tabelas_relatorio (codigo, descricao, "sql", valor_default)
values (900, 'Situação do título', 'select ''0'' codigo, ''Abertos'' descricao from dual union all select ''2'' codigo, ''Pagos'' descricao from dual', '0')
/
insert ignore into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, alimentar_campo, tamanho_campo)
values (4622, 'p_data_ini', 'Data inicial', 1, 3, 1, 118)
/
insert ignore into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, alimentar_campo, tamanho_campo)
values (4622, 'p_data_fin', 'Data final', 2, 3, 2, 118)
/
insert ignore into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, alimentar_campo, tamanho_campo)
values (4622, 'p_fornecedor', 'Fornecedor', 3, 2, 12, 300)
/
insert ignore into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, alimentar_campo, tamanho_campo)
values (4622, 'p_situacao', 'Situação', 4, 2, 900, 200)
/
insert ignore into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, alimentar_campo, tamanho_campo)
values (4622, 'p_obs', 'Observação', 5, 1, 0, 200)
/
insert ignore into sist_programas_relatorio (programa, parametro, descricao, sequencia, tipo_campo, alimentar_campo, tamanho_campo)
values (4622, 'p_tipo_fornecedor', 'Tipos de fornecedor', 6, 4, 21, 200)
/
