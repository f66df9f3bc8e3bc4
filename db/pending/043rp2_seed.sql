DELIMITER /
-- 043 orders report tree (142), its CP, releases, sales analysis and segment target tabs: two
-- customers registered in June 2035 (a company of segment 1421, target +10%, and a person of
-- segment 1422, target +20%), a representative and her supervisor, and their orders of June 2035
-- (a sale with a 10% discount and an exchange, a consigned sale, a cancelled one and a quote),
-- of March 2035 and of 2034 (the previous year's sales the targets grow from).
insert ignore into coml_pedido_situacao (codigo, nome, situacao) values (0, 'Em aberto', 'A')
/
insert ignore into coml_pedido_situacao (codigo, nome, situacao) values (1, 'Cancelado', 'C')
/
insert ignore into coml_pedido_situacao (codigo, nome, situacao) values (2, 'Faturado', 'F')
/
insert ignore into coml_tipo_cliente (codigo, descricao, perc_meta) values (1421, 'Atacado 142', 10)
/
insert ignore into coml_tipo_cliente (codigo, descricao, perc_meta) values (1422, 'Varejo 142', 20)
/
insert ignore into coml_condicoes_pagto (empresa, codigo, descricao, considera_faturamento) values (1, 1421, 'Boleto 30 dias', 'S')
/
insert ignore into coml_condicoes_pagto (empresa, codigo, descricao, considera_faturamento) values (1, 1422, 'Consignação', 'N')
/
insert ignore into cust_produto_venda_mestre (empresa, filial, tabela, nome) values (1, 0, 1421, 'Tabela 142')
/
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, cidade, data_cadastro) values (1421010, 'Rui Supervisor', '33333333333', 3550308, date '2035-06-01')
/
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, cidade, data_cadastro) values (1421011, 'Bia Representante', '44444444444', 3550308, date '2035-06-01')
/
insert ignore into coml_repres (codigo, empresa, tipo, comissao_faturamento) values (1421010, 1, 'S', 2)
/
insert ignore into coml_repres (codigo, empresa, tipo, supervisor, comissao_liquidacao) values (1421011, 1, 'R', 1421010, 5)
/
insert ignore into sist_correntista (codigo, nome, nome_fantasia, cpf_cnpj, insc_estadual, cidade, e_mail, ddd_fone, fone, whatsapp, data_cadastro)
values (1421100, 'Armazém Norte Ltda', 'Armazém Norte', '11222333000181', '123456789', 3550308, 'compras@armazem.example', 11, '40001421', '11999991421', date '2035-06-01')
/
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, cidade, data_cadastro) values (1421101, 'João da Silva', '12345678909', 3509502, date '2035-06-02')
/
insert ignore into coml_cliente (codigo, repres, regiao_cliente, tipo_cliente, limite_credito, credito_lib, permite_alterar_prazo, tabela_preco)
values (1421100, 1421011, 'SPC', 1421, 3000, 'S', 'N', 1421)
/
insert ignore into coml_cliente (codigo, repres, regiao_cliente, tipo_cliente, limite_credito, credito_lib, permite_alterar_prazo, tabela_preco)
values (1421101, 1421011, 'SPC', 1422, 500, 'N', 'S', 1421)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, tipo, tipo_pedido, valor, perc_desconto, forma_pagamento, prazo, data_aprovacao)
values (1, 1, 1421001, 1421100, 1421011, date '2035-06-05', '0', 'P', 'P', 0, 900, 10, 1421, '30 dias', date '2035-06-06')
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_item, valor_troca) values (1, 1, 1421001, '1001', 'Piso 60x60', 2, 1000, 100)
/
insert ignore into coml_pedido_titulo (empresa, filial, pedido, parcela, condicao_pagto, vencto, valor_titulo) values (1, 1, 1421001, 1, 1421, date '2035-07-05', 800)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, tipo, tipo_pedido, valor, perc_desconto, forma_pagamento, prazo)
values (1, 1, 1421002, 1421101, 1421011, date '2035-06-10', '2', 'P', 'P', 0, 200, 0, 1422, '60 dias')
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_item) values (1, 1, 1421002, 'P1', 'Produto', 1, 200)
/
insert ignore into coml_pedido_titulo (empresa, filial, pedido, parcela, condicao_pagto, vencto, valor_titulo) values (1, 1, 1421002, 1, 1422, date '2035-08-09', 200)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, tipo, tipo_pedido, valor, perc_desconto, forma_pagamento, prazo, data_canc, motivo_canc)
values (1, 1, 1421003, 1421100, 1421011, date '2035-06-12', '1', 'P', 'P', 0, 5000, 0, 1421, '30 dias', date '2035-06-13', 'Desistência')
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_item) values (1, 1, 1421003, '1001', 'Piso 60x60', 10, 5000)
/
insert ignore into coml_pedido_titulo (empresa, filial, pedido, parcela, condicao_pagto, vencto, valor_titulo) values (1, 1, 1421003, 1, 1421, date '2035-07-12', 5000)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, tipo, tipo_pedido, valor, perc_desconto)
values (1, 1, 1421004, 1421100, 1421011, date '2035-06-15', '0', 'O', 'O', 0, 700, 0)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_item) values (1, 1, 1421004, 'P1', 'Produto', 3, 700)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, tipo, tipo_pedido, valor, perc_desconto)
values (1, 1, 1421005, 1421100, 1421011, date '2034-04-10', '2', 'P', 'P', 0, 1000, 0)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_item) values (1, 1, 1421005, '1001', 'Piso 60x60', 2, 1000)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, tipo, tipo_pedido, valor, perc_desconto)
values (1, 1, 1421006, 1421101, 1421011, date '2034-08-10', '2', 'P', 'P', 0, 500, 0)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_item) values (1, 1, 1421006, 'P1', 'Produto', 2, 500)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, tipo, tipo_pedido, valor, perc_desconto)
values (1, 1, 1421007, 1421100, 1421011, date '2035-03-10', '2', 'P', 'P', 0, 300, 0)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_item) values (1, 1, 1421007, 'P1', 'Produto', 1, 300)
/
