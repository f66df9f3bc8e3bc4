DELIMITER /

-- 043 FormEntradaNota (9862): supplier 986200 (CNPJ 98620001000133) and two products it sells,
-- with their stock in branch 1, and the stock operations an entry moves by (in and its undoing).
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, cidade, data_cadastro)
values (986200, 'Distribuidora de Tintas Aviso Ltda', '98620001000133', 4106902, sysdate)
/
insert ignore into cpag_fornecedor (codigo, ramo_atividade) values (986200, 1)
/
insert ignore into enge_produto_mestre (empresa, codigo, descricao, unidade_uso) values (1, 'EN0', 'Tinta de compra', 'LT')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'EN01', 'EN0', 'Tinta acrílica cinza 18L')
/
insert ignore into enge_produto (empresa, produto, produto_mestre, descricao) values (1, 'EN02', 'EN0', 'Tinta acrílica ocre 18L')
/
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde, preco_medio, preco_ult_compra) values (1, 1, 1, 'EN01', 10, 50, 50)
/
insert ignore into esto_estoque (empresa, filial, estoque, produto, qtde, preco_medio, preco_ult_compra) values (1, 1, 1, 'EN02', 20, 30, 30)
/
insert ignore into esto_operacao (codigo, nome, tipo_movto, permitir_movto_usuario) values (45, 'Entrada por nota fiscal', 'E', 'N')
/
insert ignore into esto_operacao (codigo, nome, tipo_movto, permitir_movto_usuario) values (46, 'Estorno de nota fiscal de entrada', 'S', 'N')
/
