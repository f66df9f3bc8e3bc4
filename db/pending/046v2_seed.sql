DELIMITER /
-- 046 stock screens (issue 13): a family of enamels (E4601 with 30 in stock 1 and location 464,
-- under its minimum of 40; E4602 with none) whose ledger holds 40 in and 10 out this week, and a
-- product of no family (E46MV) for the movement entries.
insert ignore into admm_familia_produto (empresa, codigo, nome) values (1, 46, 'Esmaltes 046')
/
insert ignore into esto_pilha (empresa, filial, pilha, descricao, rua, prateleira) values (1, 1, 464, 'Pilha dos esmaltes', 'E', '1')
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso, familia_produto, estoque_minimo, estoque_maximo, controla_lote, pilha)
values (1, 'E46A', 'Esmalte sintético', 'V', 'LT', 46, 40, 100, 'N', 464)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, tipo_produto, unidade_uso, controla_lote, pilha)
values (1, 'E46M', 'Massa acrílica', 'V', 'LT', 'N', 464)
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'E4601', 'E46A', 'Esmalte azul 046')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'E4602', 'E46A', 'Esmalte verde 046')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'E46MV', 'E46M', 'Massa acrílica 046')
/
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde, preco_medio) values (1, 1, 1, 'E4601', 30, 10)
/
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde) values (1, 1, 1, 'E4602', 0)
/
insert ignore into esto_produto_pilha (empresa, filial, produto, pilha, qtde) values (1, 1, 'E4601', 464, 30)
/
insert ignore into esto_entrada_saida (empresa, filial, seq_entrada_saida, produto, estoque, pilha, operacao, tipo_movto, data, data_sistema,
  qtde, saldo_anterior, qtde_entrada, valor_entrada, qtde_saida, valor_saida, qtde_saldo, valor_saldo, documento, login)
values (1, 1, 4601, 'E4601', 1, 464, 43, 'E', trunc(sysdate) - interval 5 day, sysdate, 40, 0, 40, 400, 0, 0, 40, 400, 'NF4601', 1)
/
insert ignore into esto_entrada_saida (empresa, filial, seq_entrada_saida, produto, estoque, pilha, operacao, tipo_movto, data, data_sistema,
  qtde, saldo_anterior, qtde_entrada, valor_entrada, qtde_saida, valor_saida, qtde_saldo, valor_saldo, documento, login)
values (1, 1, 4602, 'E4601', 1, 464, 44, 'S', trunc(sysdate) - interval 2 day, sysdate, 10, 40, 0, 0, 10, 100, 30, 300, 'REQ46', 1)
/
