DELIMITER /
-- 046 tree reports (issue 13): a sale note type that the invoicing tree counts (considerar 'F'),
-- two sale notes of May 2032, one per representative, and two sale orders of the same month.
insert ignore into fisc_nota_tipo (codigo, descricao, considerar, nome)
values (46, 'Venda', 'F', 'Venda')
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, repres, nat_operacao, entrada_saida, situacao, tipo_nota, valor_nota, valor_item_produto)
values (1, 1, 46001, '46', date '2032-05-10', 2334100, 40, '5102', 'S', 0, 46, 110, 100)
/
insert ignore into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, descricao, qtde, preco_unitario, valor_item, valor_ipi)
values (1, 1, 46001, '46', '1001', 'Piso 60x60', 2, 50, 100, 10)
/
insert ignore into coml_nota (empresa, filial, nota_fiscal, serie, emissao, cliente, repres, nat_operacao, entrada_saida, situacao, tipo_nota, valor_nota, valor_item_produto)
values (1, 1, 46002, '46', date '2032-05-20', 2334100, 50, '5102', 'S', 0, 46, 200, 200)
/
insert ignore into coml_nota_itens (empresa, filial, nota_fiscal, serie, produto, descricao, qtde, preco_unitario, valor_item)
values (1, 1, 46002, '46', '1002', 'Piso 45x45', 1, 200, 200)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, valor)
values (1, 1, 46001, 2334100, 40, date '2032-05-10', 0, 'P', 100)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_origem, valor_item, valor_desconto, valor_custo)
values (1, 1, 46001, '1001', 'Piso 60x60', 2, 100, 100, 0, 40)
/
insert ignore into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_venda, valor)
values (1, 1, 46002, 2334100, 50, date '2032-05-20', 0, 'P', 200)
/
insert ignore into coml_pedido_itens (empresa, filial, pedido, produto, descricao, qtde, valor_origem, valor_item, valor_desconto, valor_custo)
values (1, 1, 46002, '1002', 'Piso 45x45', 1, 200, 200, 0, 150)
/
