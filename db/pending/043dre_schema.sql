DELIMITER /

-- 043 FormDREContabil (9522): the accounting DRE, its second model and the balance sheet read
-- the chart of accounts (cont_plano_contas, a tree by code prefix: 3, 301, ...) through the
-- functions below, which sum the accounting entries.

-- The accounting entries: each one debits one analytic account and credits another by the same
-- value on a date, in a company's branch. These are the columns the balances read.
create table cont_lancamento (
  empresa number(10) not null,
  filial number(10) not null,
  lancamento number(10) not null,
  data date not null,
  conta_debito number(10) not null,
  conta_credito number(10) not null,
  valor number(15,2) not null,
  primary key (empresa, filial, lancamento)
)
/

-- The length of an analytic (last level) account code of the company: its levels' sizes added.
create or replace function F_ULTIMO_NIVEL(p_empresa number) return number as
  v number;
begin
  select sum(tamanho) into v from cont_niveis where empresa = p_empresa;
  return v;
end;
/

-- The account's group in the accounting DRE.
create or replace function f_cont_tipo_conta(p_empresa number, p_conta number) return number as
  v number;
begin
  select max(tipo_dre) into v from cont_plano_contas where empresa = p_empresa and codigo = p_conta;
  return v;
end;
/

-- The balance of an account and those under it (codes it begins) in a branch before the day
-- p_data ('dd/mm/yyyy'): debits less credits. The first argument is passed null by every caller
-- and not read.
create or replace function f_cont_saldo_anterior(p_parametro varchar2, p_empresa number, p_filial number, p_data varchar2,
                                                 p_conta number) return number as
  v number;
begin
  select sum(case when conta_debito like p_conta || '%' then valor else 0 end
           - case when conta_credito like p_conta || '%' then valor else 0 end) into v
    from cont_lancamento
   where empresa = p_empresa and filial = p_filial and data < to_date(p_data, 'dd/mm/yyyy');
  return nvl(v, 0);
end;
/

-- The movement of an account and those under it in the month of p_data ('dd/mm/yyyy'), debits
-- less credits.
create or replace function f_cont_movto_conta(p_parametro varchar2, p_empresa number, p_filial number, p_data varchar2,
                                              p_conta number) return number as
  v_inicial date := to_date(p_data, 'dd/mm/yyyy');
  v number;
begin
  select sum(case when conta_debito like p_conta || '%' then valor else 0 end
           - case when conta_credito like p_conta || '%' then valor else 0 end) into v
    from cont_lancamento
   where empresa = p_empresa and filial = p_filial and data >= v_inicial and data < v_inicial + interval 1 month;
  return nvl(v, 0);
end;
/

-- The result an account gives in the month of p_data ('dd/mm/yyyy'): its credits less its
-- debits, so revenues are positive and expenses negative.
create or replace function F_CONT_SALDO_DRE(p_parametro varchar2, p_empresa number, p_filial number, p_data varchar2,
                                            p_conta number) return number as
begin
  return -f_cont_movto_conta(p_parametro, p_empresa, p_filial, p_data, p_conta);
end;
/
