DELIMITER /
-- 043 Form2051 (2051): the seeded representatives with the area code and phone that the export
-- reads as numbers.
update sist_correntista set ddd_fone = 41, fone = '3333-0040' where codigo = 40
/
update sist_correntista set ddd_fone = 41, fone = '3333-0050' where codigo = 50
/
update sist_correntista set ddd_fone = 11, fone = '3333-2010' where codigo = 2334010
/
update sist_correntista set ddd_fone = 11, fone = '3333-2011' where codigo = 2334011
/
update sist_correntista set ddd_fone = 11, fone = '3333-7010' where codigo = 4700010
/
