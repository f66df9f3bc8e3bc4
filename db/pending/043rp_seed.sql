DELIMITER /
-- 043 orders report tree (142): three orders of March 2033, two sold (one per representative,
-- one with a 10% order discount) and one cancelled, with their items.
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, valor, perc_desconto, condicao_pagto, valor_frete, pedido_internet)
values (1, 1, 142001, 2334101, 2334011, date '2033-03-10', '0', 'P', 300, 0, 1, 30, 77)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_origem, valor_item, valor_desconto, valor_custo, valor_ipi, perc_comissao, perc_comissao_2)
values (1, 1, 142001, '1001', 'Piso 60x60', 2, 200, 200, 0, 50, 20, 5, 3)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_origem, valor_item, valor_desconto, valor_custo, valor_ipi)
values (1, 1, 142001, 'E43OP', 'Tinta acrílica branca sob medida', 1, 100, 100, 0, 60, 0)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, valor, perc_desconto)
values (1, 1, 142002, 2334101, 2334010, date '2033-03-20', '2', 'P', 450, 10)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_origem, valor_item, valor_desconto, valor_custo, valor_ipi)
values (1, 1, 142002, 'P1', 'Produto', 4, 500, 500, 0, 75, 0)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, valor, perc_desconto)
values (1, 1, 142003, 2334101, 2334011, date '2033-03-25', '1', 'P', 1000, 0)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_origem, valor_item, valor_desconto, valor_custo, valor_ipi)
values (1, 1, 142003, '1001', 'Piso 60x60', 10, 1000, 1000, 0, 50, 0)
/
