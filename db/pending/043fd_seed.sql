DELIMITER /
-- 043 View/FormFood's plan write-off: customer 8831 holds plan credits, customer 8832 only an
-- expired one (the tests lay the credits themselves).
insert ignore into sist_correntista (codigo, nome, cidade) values (8831, 'Cliente Plano', 4106902)
/
insert ignore into sist_correntista (codigo, nome, cidade) values (8832, 'Cliente Plano Vencido', 4106902)
/
insert ignore into coml_cliente (codigo) values (8831)
/
insert ignore into coml_cliente (codigo) values (8832)
/
