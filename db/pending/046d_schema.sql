DELIMITER /
-- 046 Form0276 (issue 13): the invoices of a recalled lot, per protocol, with what was recalled.
create table enge_reclamacao_recolhimento (
  empresa number(10) not null,
  filial number(10) not null,
  protocolo number(20) not null,
  nf number(10) not null,
  serie_nf varchar2(20) not null,
  qtde_recolhida number(15,3),
  data_recolhimento date,
  obs varchar2(4000),
  primary key (empresa, filial, protocolo, nf, serie_nf)
)
/

-- Records what was recalled from one invoice of the protocol (the date as DD/MM/YYYY text);
-- p_controle 0 is success, any other value is refused with p_mensagem.
create or replace procedure p_enge_grava_recolhimento_lote(p_empresa number, p_filial number,
    p_protocolo varchar2, p_nota_fiscal number, p_serie varchar2, p_qtde_recolhida number,
    p_data_recolhimento varchar2, p_obs varchar2, p_controle out number, p_mensagem out varchar2) as
  v_data date;
begin
  p_controle := 0;
  p_mensagem := null;
  if p_data_recolhimento is not null then
    v_data := to_date(substr(p_data_recolhimento, 1, 10), 'DD/MM/YYYY');
  end if;
  update enge_reclamacao_recolhimento
     set qtde_recolhida = p_qtde_recolhida, data_recolhimento = v_data, obs = p_obs
   where empresa = p_empresa and filial = p_filial and protocolo = p_protocolo
     and nf = p_nota_fiscal and serie_nf = p_serie;
  if sql%rowcount = 0 then
    insert into enge_reclamacao_recolhimento (empresa, filial, protocolo, nf, serie_nf, qtde_recolhida, data_recolhimento, obs)
    values (p_empresa, p_filial, p_protocolo, p_nota_fiscal, p_serie, p_qtde_recolhida, v_data, p_obs);
  end if;
end;
/

-- 046 FormSeguroDesemprego (issue 13): the dismissals of the employees (the unemployment
-- insurance form lists the employees that have one).
create table rhum_rescisao (
  empresa number(10) not null,
  filial number(10) not null,
  funcionario number(10) not null,
  data_afastamento date,
  primary key (empresa, filial, funcionario)
)
/

-- The base salary of the employee on a date: the one registered, once admitted by then (no salary
-- history is kept).
create or replace function F_RHUM_SALARIO_BASE_NA_DATA(p_empresa number, p_filial number, p_matricula number, p_data date) return number as
  v_salario number;
begin
  select max(salario_base) into v_salario from rhum_funcionario
   where empresa = p_empresa and filial = p_filial and matricula = p_matricula and data_admissao <= p_data;
  return v_salario;
end;
/
