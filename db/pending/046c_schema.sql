DELIMITER /
-- 046 FormCorrentista (issue 13): whether a registered party is an employee of the branch, that is
-- a worker of rhum_funcionario registered under the party's code and not dismissed ('S' or 'N').
create or replace function f_sist_correntista_funcionario(p_empresa number, p_filial number, p_codigo number) return varchar2 as
  v_qtde number;
begin
  select count(*) into v_qtde from rhum_funcionario
   where empresa = p_empresa and filial = p_filial and matricula = p_codigo and data_demissao is null;
  if v_qtde > 0 then
    return 'S';
  end if;
  return 'N';
end;
/
