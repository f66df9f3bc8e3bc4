DELIMITER /

-- 043 order entry: product 1001 priced in branch 1's price table 0 and in stock there, so an
-- order of branch 1 can take it.
insert ignore into cust_produto_venda (empresa, filial, codigo_tabela, produto, valor_liquido) values (1, 1, 0, '1001', 50)
/
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde) values (1, 1, 1, '1001', 100)
/
-- Branch 1's orders: representative 40 comes first (parameter 355) from the company's whole list
-- of representatives (parameter 1134 'N').
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 355, '40')
/
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 1134, 'N')
/
-- Order 4615001 of branch 1: customer 2334100 (whose e-mail the order's mail goes to), three
-- units of product 1001 at 50.00, and its title.
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_pedido, condicao_pagto, valor, desconto)
values (1, 1, 4615001, 2334100, 40, date '2031-05-10', 0, 0, 1, 150, 0)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, unidade, qtde, preco_unitario, valor_item, perc_desconto, perc_icms, perc_ipi, valor_custo)
values (1, 1, 4615001, 1, '1001', 'Piso 60x60', 'M2', 3, 50, 150, 0, 0, 0, 20)
/
insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, pedido, cliente, repres, situacao)
values (1, 1, '4615001/1', date '2031-05-10', date '2031-06-10', 150, 150, '4615001', 2334100, 40, 0)
/
-- The retail counter order as a screen of the main form.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9891, 'Pedido varejo', 4, 'P', 0, 3, 'FormPedidoVarejo', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login) values (1, 9891, sysdate, 1)
/
