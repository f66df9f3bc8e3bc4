-- The plainest rows that log in and let each program's jobs run.
DELIMITER /

insert into sist_empresa (empresa, filial, razao_social, fantasia, cnpj)
values (1, 1, 'Belvebex Tecnologia Ltda', 'Belvebex', '00000000000191')
/

insert into sist_usuario (codigo, login, nome_usuario, senha, email, empresa, filial, ativo)
values (1, 'ADMIN', 'Administrador', 'admin', 'admin@localhost', 1, 1, 'S')
/

insert into sist_colunas (campo, titulo) values ('FANTASIA', 'Nome Fantasia')
/

-- Parameter 920 (company 1): ImportaXmlNFe stores the lot fields (RASTRO) of the NF-e it loads.
insert into sist_parametro_item (empresa, filial, campo, valor) values (1, 0, 920, 'S')
/
