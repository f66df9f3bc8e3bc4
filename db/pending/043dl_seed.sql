DELIMITER /
-- 043 order entry: delivery orders (FormPedidoDelivery) and the restaurant's tables and comandas
-- (View/FormFood), opened from the main form's program box.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9881, 'Pedido delivery', 7, 'P', 0, 3, 'FormPedidoDelivery', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9882, 'Mesas e comandas', 7, 'P', 0, 3, 'FormFood', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where modulo_05 = 7
/
-- The restaurant's menu: a dish (family 1, printed at the counter) and a drink (family 2, printed
-- in the kitchen), both sold at branch 1's price table 0. Table 5 holds open order 8801 with one
-- of each, nothing printed yet; table 6 holds open order 8802, its dish already printed; table 7
-- is free. Parameters 1128 and 1129 name the counter's and the kitchen's printer port.
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, familia_produto) values (1, 'MF1', 'Pratos', 'V', 1)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, familia_produto) values (1, 'MF2', 'Bebidas', 'V', 2)
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'F101', 'MF1', 'Parmegiana')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'F201', 'MF2', 'Suco de laranja')
/
insert ignore into cust_produto_venda (empresa, filial, codigo_tabela, produto, valor_liquido) values (1, 1, 0, 'F101', 45)
/
insert ignore into cust_produto_venda (empresa, filial, codigo_tabela, produto, valor_liquido) values (1, 1, 0, 'F201', 8)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, mesa, data_sistema, valor)
values (1, 1, 8801, 10, 40, sysdate, 0, 5, sysdate, 61)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, mesa, data_sistema, valor)
values (1, 1, 8802, 10, 40, sysdate, 0, 6, sysdate, 45)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, qtde, preco_unitario, valor_item, saldo, impresso)
values (1, 1, 8801, 1, 'F101', 'Parmegiana', 1, 45, 45, 1, 'N')
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, qtde, preco_unitario, valor_item, saldo, impresso)
values (1, 1, 8801, 2, 'F201', 'Suco de laranja', 2, 8, 16, 2, 'N')
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, qtde, preco_unitario, valor_item, saldo, impresso)
values (1, 1, 8802, 1, 'F101', 'Parmegiana', 1, 45, 45, 1, 'S')
/
insert ignore into sist_parametro (campo, descricao, valor_padrao) values (1128, 'Porta da impressora de conferência e balcão', 'LPT3')
/
insert ignore into sist_parametro (campo, descricao, valor_padrao) values (1129, 'Porta da impressora da cozinha', 'LPT3')
/
