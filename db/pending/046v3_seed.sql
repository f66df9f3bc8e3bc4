DELIMITER /

-- 046 Belvebex, its administration forms (issue 13).
-- The register of a pre-sales prospect, which the pre-sales agenda (Form0555, button Cadastro)
-- opens by number with the prospect's code as the client: a form of the Oracle Forms runtime.
insert ignore into sist_programas (codigo, titulo, modulo_05, tipo, tipo_negocio, tipo_programa, path, ativo)
values (398, 'Cadastro de empresas da pré-venda', 4, 'P', 0, 1, 'form_transicao.fmx', 'S')
/
insert ignore into sist_perfil_programas (perfil, programa, data_permissao, login)
values (1, 398, sysdate, 1)
/
-- The modules the contract (sist_solrotec) holds: the profile register (Form0001) lists the
-- programs of the contract's modules in its tree.
update sist_consulti_modulos set cnpj_contrato = (select max(cnpj_contrato) from sist_solrotec)
 where cnpj_contrato is null
/
