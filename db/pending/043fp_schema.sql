DELIMITER /

-- The write-off type of a payment form; -1 when it has none.
create or replace function f_cont_tipo_baixa(p_empresa number, p_forma_pagto number) return number as
  v number;
begin
  select max(tipo_baixa) into v from coml_condicoes_pagto where empresa = p_empresa and codigo = p_forma_pagto;
  return nvl(v, -1);
end;
/

-- Whether a product is sold by lot: its master's controla_lote, 'S' when unset or unknown.
create or replace function f_produto_usa_lote(p_empresa number, p_produto varchar2) return varchar2 as
  v varchar2(1);
begin
  select max(m.controla_lote) into v
    from v_enge_produto_cadastro a, enge_produto_mestre m
   where a.empresa = p_empresa and a.produto = p_produto and m.empresa = a.empresa and m.codigo = a.produto_mestre;
  return nvl(v, 'S');
end;
/

-- Whether a customer of a multi-point branch is active this month: 'S' when its receivables
-- issued this month reach the lowest minimum of the branch's plans, 'N' when not; null when the
-- branch has no plan.
create or replace function F_MULTI_PONTO_ATIVADO(p_empresa number, p_filial number, p_cliente number) return varchar2 as
  v_minima number;
  v_vendas number;
begin
  select min(venda_minima) into v_minima from coml_multi_plano where empresa = p_empresa and filial = p_filial;
  if v_minima is null then
    return null;
  end if;
  select nvl(sum(valor), 0) into v_vendas from crec_titulo
   where empresa = p_empresa and filial = p_filial and cliente = p_cliente and data_cancto is null
     and date_format(emissao, '%Y%m') = date_format(sysdate, '%Y%m');
  return case when v_vendas >= v_minima then 'S' else 'N' end;
end;
/

-- Queues a finished order for the fiscal coupon integrator (042 webservice reads
-- coml_cupom_integra). p_controle_retorno: 0 queued, 1 no such order, 2 the order is not billed
-- by coupon (faturar 'C'), 3 the order is not finished (situacao 2), 4 a branch from 500 on issues
-- no coupon, 5 not a sales order (quotes 3, consigned 4, bonus 5 and loyalty 6 are not).
create or replace procedure GerarCupomPedido(p_empresa number, p_filial number, p_pedido varchar2, p_login number,
                                             p_controle_retorno out number) as
  v_faturar varchar2(1);
  v_situacao number;
  v_tipo number;
  v_existe number;
begin
  select count(*), max(faturar), max(nvl(situacao, 0)), max(nvl(tipo_pedido, 0)) into v_existe, v_faturar, v_situacao, v_tipo
    from coml_pedido where empresa = p_empresa and filial = p_filial and pedido = p_pedido;
  if v_existe = 0 then
    p_controle_retorno := 1;
  elsif nvl(v_faturar, ' ') <> 'C' then
    p_controle_retorno := 2;
  elsif v_situacao <> 2 then
    p_controle_retorno := 3;
  elsif p_filial >= 500 then
    p_controle_retorno := 4;
  elsif v_tipo in (3, 4, 5, 6) then
    p_controle_retorno := 5;
  else
    delete from coml_cupom_integra where empresa = p_empresa and filial = p_filial and pedido = p_pedido;
    insert into coml_cupom_integra (empresa, filial, pedido, financeiro, tipo_cupom) values (p_empresa, p_filial, p_pedido, 'S', 'D');
    p_controle_retorno := 0;
  end if;
end;
/

