DELIMITER /

-- 043 accounting views (FormExpContabil, FormFluxoRealizado, FormFluxoRealizadoDetails, FormDRE,
-- FormDREContabil): the tables and functions their queries name.

-- The kinds of bank movement (FormExpContabil's export of bank movements joins them).
create table cpag_tipo_movto_conta (
  codigo number(3) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

-- The last (analytic) level of the cost plan: the length of its longest code (cost accounts are
-- a tree by code prefix: 1, 11, 1101, ...).
create or replace function f_cust_ultimo_nivel(p_empresa number) return number as
  v number;
begin
  select max(length(codigo)) into v from cust_plano_contas where empresa = p_empresa;
  return v;
end;
/

-- The share of a receipt of title p_titulo that falls on the cost account p_conta and those under
-- it: the value times the title's split percentages on them.
create or replace function f_crec_valor_fluxo_custo(p_empresa number, p_filial number, p_titulo varchar2, p_conta varchar2,
                                                    p_data_inicial date, p_data_final date, p_valor number) return number as
  v number;
begin
  select sum(nvl(percentual, 100)) into v
    from crec_titulo_conta_custo
   where empresa = p_empresa and filial = p_filial and titulo = p_titulo
     and conta_custo like f_sist_tira_char(p_conta) || '%';
  return round(nvl(v, 0) * p_valor * 0.01, 2);
end;
/

-- The same for a payment and the payable title's split.
create or replace function f_cpag_valor_fluxo_custo(p_empresa number, p_filial number, p_titulo varchar2, p_conta varchar2,
                                                    p_data_inicial date, p_data_final date, p_valor number) return number as
  v number;
begin
  select sum(nvl(percentual, 100)) into v
    from cpag_titulo_conta_custo
   where empresa = p_empresa and filial = p_filial and titulo = p_titulo
     and conta_custo like f_sist_tira_char(p_conta) || '%';
  return round(nvl(v, 0) * p_valor * 0.01, 2);
end;
/

-- The realised cash flow of a cost account (and those under it) from the bank movements of the
-- period (receipts positive, payments negative), branch -1 = every branch: the titles' shares by
-- their splits plus the movements without a title booked to the account. Account -1: movements of
-- titles that have no split; account 0: movements with neither a title nor a cost account.
-- The dates come as text (dd/mm/yyyy) or as dates.
create or replace function f_cust_fluxo_realizado(p_empresa number, p_filial number, p_data_inicial varchar2,
                                                  p_data_final varchar2, p_conta number) return number as
  v_inicial date := to_date(p_data_inicial, 'dd/mm/yyyy');
  v_final date := to_date(p_data_final, 'dd/mm/yyyy');
  v number;
begin
  select sum(case
               when p_conta = -1 then
                 case when a.titulo is not null
                       and not exists (select 1 from crec_titulo_conta_custo c where a.valor > 0 and c.empresa = a.empresa and c.filial = a.filial and c.titulo = a.titulo)
                       and not exists (select 1 from cpag_titulo_conta_custo c where a.valor < 0 and c.empresa = a.empresa and c.filial = a.filial and c.titulo = a.titulo)
                      then a.valor else 0 end
               when p_conta = 0 then
                 case when a.titulo is null and a.conta_custo is null then a.valor else 0 end
               when a.titulo is null then
                 case when a.conta_custo like p_conta || '%' then a.valor else 0 end
               when a.valor > 0 then f_crec_valor_fluxo_custo(a.empresa, a.filial, a.titulo, p_conta, v_inicial, v_final, a.valor)
               else f_cpag_valor_fluxo_custo(a.empresa, a.filial, a.titulo, p_conta, v_inicial, v_final, a.valor)
             end) into v
    from cpag_movto_conta a
   where a.empresa = p_empresa
     and (a.filial = p_filial or p_filial = -1)
     and date(a.emissao) between v_inicial and v_final;
  return nvl(v, 0);
end;
/

-- The sectors the cost plan's accounts belong to (FormDRE filters its statement by one).
create table cust_plano_contas_setor (
  empresa number(10) not null,
  setor number(10) not null,
  descricao varchar2(100),
  primary key (empresa, setor)
)
/

create or replace function f_descricao_cust_setor(p_empresa number, p_setor number) return varchar2 as
  v varchar2(100);
begin
  select max(descricao) into v from cust_plano_contas_setor where empresa = p_empresa and setor = p_setor;
  return v;
end;
/

-- What the titles of a period put on a cost account (and those under it) for the income
-- statement: receivables (p_tipo 2) or payables (p_tipo 1) of branch p_filial (-1 every branch),
-- each title's value times its split on the accounts; account 0 takes the titles without a split.
-- The period is read on the date p_tipo_periodo names: 1 due date, 2 issue, 3 registration,
-- 4 booking, 5 cost date, 6 settlement (then the amounts paid). Cancelled titles count not.
-- The sector filter is the caller's (its query picks the accounts of a sector).
create or replace function f_cust_valor_dre(p_empresa number, p_filial number, p_data_inicial varchar2, p_data_final varchar2,
                                            p_conta number, p_tipo_periodo varchar2, p_tipo number, p_setor number) return number as
  v_inicial date := to_date(p_data_inicial, 'dd/mm/yyyy');
  v_final date := to_date(p_data_final, 'dd/mm/yyyy');
  v number;
begin
  select sum(valor * case when p_conta = 0 then case when pct is null then 1 else 0 end else nvl(pct, 0) * 0.01 end) into v
    from (select t.valor, t.titulo,
                 case p_tipo_periodo when '1' then t.vencto when '2' then t.emissao when '3' then t.data_sistema
                                     when '4' then t.data_contabil when '5' then t.data_custo else t.data_baixa end data_dre,
                 (select sum(nvl(c.percentual, 100)) from crec_titulo_conta_custo c
                   where c.empresa = t.empresa and c.filial = t.filial and c.titulo = t.titulo
                     and (p_conta = 0 or c.conta_custo like p_conta || '%')) pct
            from (select a.empresa, a.filial, a.titulo, a.vencto, a.emissao, a.data_sistema, a.data_contabil, a.data_custo, a.data_cancto,
                         p.data_baixa, decode(p_tipo_periodo, '6', p.valor_pago, a.valor) valor
                    from crec_titulo a
                    left join crec_titulo_pagto p on p_tipo_periodo = '6' and p.empresa = a.empresa and p.filial = a.filial and p.titulo = a.titulo
                   where p_tipo = 2) t
           where t.empresa = p_empresa and (t.filial = p_filial or p_filial = -1) and t.data_cancto is null
          union all
          select t.valor, t.titulo,
                 case p_tipo_periodo when '1' then t.vencto when '2' then t.emissao when '3' then t.data_sistema
                                     when '4' then t.data_contabil when '5' then t.data_custo else t.data_baixa end,
                 (select sum(nvl(c.percentual, 100)) from cpag_titulo_conta_custo c
                   where c.empresa = t.empresa and c.filial = t.filial and c.titulo = t.titulo
                     and (p_conta = 0 or c.conta_custo like p_conta || '%'))
            from (select a.empresa, a.filial, a.titulo, a.vencto, a.emissao, a.data_sistema, a.data_contabil, a.data_custo, a.data_cancto,
                         p.data_baixa, decode(p_tipo_periodo, '6', p.valor_pago, a.valor) valor
                    from cpag_titulo a
                    left join cpag_titulo_pagto p on p_tipo_periodo = '6' and p.empresa = a.empresa and p.filial = a.filial and p.titulo = a.titulo
                   where p_tipo = 1) t
           where t.empresa = p_empresa and (t.filial = p_filial or p_filial = -1) and t.data_cancto is null) x
   where date(data_dre) between v_inicial and v_final;
  return nvl(v, 0);
end;
/
