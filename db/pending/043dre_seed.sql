DELIMITER /

-- Company 1's chart of accounts for the accounting statements (FormDREContabil, 9522), on its two
-- levels (1 and 2 digits): liabilities, revenues and two expense groups of the DRE (8 and 3).
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido, tipo_dre) values (1, 2, 'Passivo', 1, null, null)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido, tipo_dre) values (1, 201, 'Fornecedores', 2, '201', null)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido, tipo_dre) values (1, 3, 'Receitas', 1, null, null)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido, tipo_dre) values (1, 301, 'Vendas de serviços', 2, '301', null)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido, tipo_dre) values (1, 4, 'Custos dos serviços', 1, null, 8)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido, tipo_dre) values (1, 401, 'Mão de obra', 2, '401', 8)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido, tipo_dre) values (1, 5, 'Despesas gerenciais', 1, null, 3)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido, tipo_dre) values (1, 501, 'Energia', 2, '501', 3)
/

-- The entries of branch 1 around 2022: a sale in December 2021 (the cash carried into 2022), a
-- sale and two labour payments in January (one on its last day), an energy bill owed in February
-- and paid in March; and a sale of branch 2 that branch 1's statements leave out.
insert ignore into cont_lancamento (empresa, filial, lancamento, data, conta_debito, conta_credito, valor) values (1, 1, 1, date '2021-12-15', 101, 301, 500)
/
insert ignore into cont_lancamento (empresa, filial, lancamento, data, conta_debito, conta_credito, valor) values (1, 1, 2, date '2022-01-10', 101, 301, 1000)
/
insert ignore into cont_lancamento (empresa, filial, lancamento, data, conta_debito, conta_credito, valor) values (1, 1, 3, date '2022-01-15', 401, 101, 300)
/
insert ignore into cont_lancamento (empresa, filial, lancamento, data, conta_debito, conta_credito, valor) values (1, 1, 4, date '2022-01-31', 401, 101, 50)
/
insert ignore into cont_lancamento (empresa, filial, lancamento, data, conta_debito, conta_credito, valor) values (1, 1, 5, date '2022-02-20', 501, 201, 200)
/
insert ignore into cont_lancamento (empresa, filial, lancamento, data, conta_debito, conta_credito, valor) values (1, 1, 6, date '2022-03-01', 201, 101, 200)
/
insert ignore into cont_lancamento (empresa, filial, lancamento, data, conta_debito, conta_credito, valor) values (1, 2, 1, date '2022-01-10', 101, 301, 9999)
/
