DELIMITER /
-- 043 View/FormFood's plan write-off: customer 8831 (who orders at a table: the order screen asks
-- for his CPF, address, phone, seller and payment) holds plan credits, customer 8832 only an
-- expired one (the tests lay the credits themselves).
insert ignore into sist_correntista (codigo, nome, cpf_cnpj, endereco, numero, bairro, cidade, cep, ddd_fone, fone)
values (8831, 'Cliente Plano', '52998224725', 'Rua XV de Novembro', '88', 'Centro', 4106902, '80020-310', 41, '33338831')
/
insert ignore into sist_correntista (codigo, nome, cidade) values (8832, 'Cliente Plano Vencido', 4106902)
/
insert ignore into coml_cliente (codigo, repres, condicao_pagto) values (8831, 2334011, 1)
/
insert ignore into coml_cliente (codigo) values (8832)
/
