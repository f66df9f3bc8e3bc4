DELIMITER /
-- 043 FormCorrentista (issue 5): the check digit of the CPF, CNPJ and PIS (modulo 11: weights 2, 3,
-- ... from the right, back to 2 after p_peso_maximo; 11 - the remainder, 0 where that gives 10 or 11).
create or replace function f_sist_digito_modulo11(p_numero varchar2, p_peso_maximo number) return number deterministic as
  v_soma number := 0;
  v_peso number := 2;
begin
  for i in reverse 1 .. length(p_numero) loop
    v_soma := v_soma + (ascii(substr(p_numero, i, 1)) - 48) * v_peso;
    v_peso := case when v_peso = p_peso_maximo then 2 else v_peso + 1 end;
  end loop;
  return case when 11 - mod(v_soma, 11) >= 10 then 0 else 11 - mod(v_soma, 11) end;
end;
/

-- Whether a PIS/PASEP/NIT number (11 digits, dots and dashes aside) has the right check digit:
-- 'TRUE' or 'FALSE'.
create or replace function f_rhum_valida_pis(p_pis varchar2) return varchar2 as
  v_pis varchar2(20) := regexp_replace(p_pis, '[-. ]', '');
begin
  if v_pis regexp '^[0-9]{11}$' and f_sist_digito_modulo11(substr(v_pis, 1, 10), 9) = substr(v_pis, 11, 1) then
    return 'TRUE';
  end if;
  return 'FALSE';
end;
/

-- The ledger account of a new correntista: the account that parameter p_parametro_contabil names
-- when it is at the last level of the plan; else a new account of the next level under it, numbered
-- after its last one and titled with the name (cont_plano_contas). Null when the parameter names
-- no account of the company.
create or replace function f_cont_sequencia_contabil(p_empresa number, p_filial number, p_parametro_contabil varchar2,
  p_nome_correntista varchar2, p_estado varchar2, p_tipo_correntista varchar2) return varchar2 as
  v_pai number := f_sist_valor_parametro(p_empresa, p_filial, p_parametro_contabil);
  v_nivel number;
  v_ultimo_nivel number;
  v_tamanho number;
  v_conta number;
begin
  select max(nivel) into v_nivel from cont_plano_contas where empresa = p_empresa and codigo = v_pai;
  select max(nivel) into v_ultimo_nivel from cont_niveis where empresa = p_empresa;
  if v_nivel is null or v_nivel >= v_ultimo_nivel then
    return case when v_nivel is null then null else cast(v_pai as char) end;
  end if;
  select max(tamanho) into v_tamanho from cont_niveis where empresa = p_empresa and nivel = v_nivel + 1;
  select nvl(max(codigo), v_pai * power(10, v_tamanho)) + 1 into v_conta from cont_plano_contas
   where empresa = p_empresa and codigo > v_pai * power(10, v_tamanho) and codigo < (v_pai + 1) * power(10, v_tamanho);
  insert into cont_plano_contas (empresa, codigo, titulo, nivel, reduzido)
  values (p_empresa, v_conta, substr(p_nome_correntista, 1, 100), v_nivel + 1, cast(v_conta as char));
  return cast(v_conta as char);
end;
/

