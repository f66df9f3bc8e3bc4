DELIMITER /
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (2524, 'Recebimentos e pagamentos', 4, 'P', 0, 3, 'FormRecPag', 'S')
/
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (9520, 'Indicadores gerenciais', 4, 'P', 0, 3, 'FormIndicadores', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
select 1, codigo, sysdate, 1 from sist_programas where codigo in (2524, 9520)
/
