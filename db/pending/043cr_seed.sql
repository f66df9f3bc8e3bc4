DELIMITER /
-- 043 FormCorrentista (issue 5): the registers of suppliers, accountants, representatives and
-- clients that its code tells apart by their program numbers, and the ledger account under which a
-- new correntista's account is numbered (parameter 279: Passivo).
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (247, 'Cadastro de fornecedores', 4, 'P', 0, 3, 'FormCorrentista', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (4, 'Cadastro de contabilistas', 4, 'P', 0, 3, 'FormCorrentista', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (233, 'Cadastro de representantes', 4, 'P', 0, 3, 'FormCorrentista', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (1152, 'Cadastro de clientes', 4, 'P', 0, 3, 'FormCorrentista', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where codigo in (247, 4, 233, 1152)
/
insert ignore into cont_plano_contas (empresa, codigo, titulo, nivel) values (1, 2, 'Passivo', 1)
/
insert ignore into sist_parametro_item (empresa, filial, campo, valor) values (1, 1, 279, '2')
/
