DELIMITER /

-- The description of a payment form of the company.
create or replace function f_sist_retorna_forma_pagto(p_forma_pagto number, p_empresa number) return varchar2 as
  v varchar2(200);
begin
  select max(descricao) into v from coml_condicoes_pagto where empresa = p_empresa and codigo = p_forma_pagto;
  return v;
end;
/

-- The supervisor of a representative, 0 when it has none.
create or replace function f_coml_supervisor(p_empresa number, p_repres number) return number as
  v number;
begin
  select max(supervisor) into v from coml_repres where codigo = p_repres;
  return nvl(v, 0);
end;
/

-- The name of a supervisor (a representative).
create or replace function f_coml_nome_supervisor(p_empresa number, p_supervisor number) return varchar2 as
  v varchar2(100);
begin
  select max(nome) into v from v_coml_repres where codigo = p_supervisor;
  return v;
end;
/

-- F for a person (an 11-digit CPF), J for a company (a CNPJ).
create or replace function f_sist_pessoa_fj(p_codigo number) return varchar2 as
  v varchar2(20);
begin
  select max(f_sist_tira_char(cpf_cnpj)) into v from sist_correntista where codigo = p_codigo;
  return case when length(v) > 11 then 'J' else 'F' end;
end;
/

-- The sales targets by segment of the orders (142) and notes report trees: one row a customer,
-- written by P_COML_pedido_Meta_segmento and P_COML_nota_Meta_segmento and read back by the screens.
create table if not exists temp_meta_segmento (
  empresa number(10),
  filial number(10),
  cliente varchar2(120),
  segmento varchar2(100),
  vendas_anterior number(15,2),
  perc_meta number(7,2),
  meta_atual number(15,2),
  meta_media_mensal number(15,2),
  real_media_mensal number(15,2),
  janeiro number(15,2),
  fevereiro number(15,2),
  marco number(15,2),
  abril number(15,2),
  maio number(15,2),
  junho number(15,2),
  julho number(15,2),
  agosto number(15,2),
  setembro number(15,2),
  outubro number(15,2),
  novembro number(15,2),
  dezembro number(15,2),
  total_metas_real number(15,2),
  regiao varchar2(10)
)
/

-- Each customer's target for the year of p_data (the first day of the chosen month, dd/mm/yyyy):
-- its sales of the previous year grown by its segment's percentage, that target by month, the
-- sales of each month of the year up to the chosen month, their total and monthly mean. Sales
-- are the branch's orders that are no quotes, net of the order's discount and of the items
-- given back in exchange, not cancelled unless p_situacao asks for a status; a filter left
-- null takes all.
create or replace procedure p_coml_pedido_meta_segmento(p_empresa number, p_filial number, p_cliente number, p_repres number,
    p_vendedor_externo number, p_grupo varchar2, p_sub_grupo varchar2, p_produto varchar2, p_grupo_economico number,
    p_tipo_cliente number, p_tipo_insc_estadual varchar2, p_situacao number, p_cidade number, p_estado number,
    p_situacao_tributaria varchar2, p_data varchar2, p_id varchar2) as
  v_data date := to_date(p_data, 'DD/MM/YYYY');
  v_ano number := extract(year from v_data);
  v_mes number := extract(month from v_data);
begin
  delete from temp_meta_segmento where empresa = p_empresa;
  insert into temp_meta_segmento (empresa, filial, cliente, segmento, perc_meta, regiao, vendas_anterior, janeiro, fevereiro, marco,
         abril, maio, junho, julho, agosto, setembro, outubro, novembro, dezembro)
  select p_empresa, p_filial, c.nome||' ('||c.codigo||')', t.descricao, nvl(t.perc_meta, 0), c.regiao_cliente,
         sum(case when extract(year from v.emissao) < v_ano then v.valor else 0 end),
         sum(case when v.mes = 1 then v.valor else 0 end), sum(case when v.mes = 2 then v.valor else 0 end),
         sum(case when v.mes = 3 then v.valor else 0 end), sum(case when v.mes = 4 then v.valor else 0 end),
         sum(case when v.mes = 5 then v.valor else 0 end), sum(case when v.mes = 6 then v.valor else 0 end),
         sum(case when v.mes = 7 then v.valor else 0 end), sum(case when v.mes = 8 then v.valor else 0 end),
         sum(case when v.mes = 9 then v.valor else 0 end), sum(case when v.mes = 10 then v.valor else 0 end),
         sum(case when v.mes = 11 then v.valor else 0 end), sum(case when v.mes = 12 then v.valor else 0 end)
    from (select a.cliente, a.emissao,
                 case when extract(year from a.emissao) = v_ano then extract(month from a.emissao) end mes,
                 b.valor_item * (100 - nvl(a.perc_desconto, 0)) * 0.01 - nvl(b.valor_troca, 0) valor
            from coml_pedido a
            join coml_pedido_itens b on b.empresa = a.empresa and b.filial = a.filial and b.pedido = a.pedido
            left join v_enge_produto_cadastro e on e.empresa = a.empresa and e.produto = b.produto
           where a.empresa = p_empresa and a.filial = p_filial
             and a.emissao >= to_date('01/01/' || (v_ano - 1), 'DD/MM/YYYY') and a.emissao < last_day(v_data) + interval 1 day
             and nvl(nvl(a.tipo, a.tipo_venda), 'P') <> 'O'
             and (p_situacao is null and a.situacao <> 1 or a.situacao = p_situacao)
             and (p_cliente is null or a.cliente = p_cliente)
             and (p_repres is null or a.repres = p_repres)
             and (p_vendedor_externo is null or a.vendedor_externo = p_vendedor_externo)
             and (p_produto is null or b.produto = p_produto)
             and (p_grupo is null or e.grupo = p_grupo)
             and (p_sub_grupo is null or e.sub_grupo = p_sub_grupo)
             and (p_situacao_tributaria is null or e.situacao_tributaria = p_situacao_tributaria)) v
    join v_coml_cliente c on c.codigo = v.cliente
    left join coml_tipo_cliente t on t.codigo = c.tipo_cliente
    left join sist_cidade g on g.codigo = c.cidade
   where (p_grupo_economico is null or c.grupo_economico = p_grupo_economico)
     and (p_tipo_cliente is null or c.tipo_cliente = p_tipo_cliente)
     and (p_cidade is null or c.cidade = p_cidade)
     and (p_estado is null or g.estado = p_estado)
     and (p_tipo_insc_estadual is null or f_sist_pessoa_fj(c.codigo) = decode(p_tipo_insc_estadual, '0', 'F', 'J'))
   group by c.codigo, c.nome, t.descricao, t.perc_meta, c.regiao_cliente;
  update temp_meta_segmento
     set meta_atual = round(vendas_anterior * (100 + perc_meta) * 0.01, 2),
         total_metas_real = janeiro + fevereiro + marco + abril + maio + junho + julho + agosto + setembro + outubro + novembro + dezembro
   where empresa = p_empresa;
  update temp_meta_segmento
     set meta_media_mensal = round(meta_atual * power(12, -1), 2), real_media_mensal = round(total_metas_real * power(v_mes, -1), 2)
   where empresa = p_empresa;
end;
/

-- The same targets from the branch's notes (the notes report tree): the items' value of the notes
-- not cancelled unless p_situacao asks for a status, of the note type, entry or exit, product
-- family, brand and customer region asked for; the customer's state registration type is C
-- (it has one), I (ISENTO) or N (none).
create or replace procedure p_coml_nota_meta_segmento(p_empresa number, p_filial number, p_cliente number, p_repres number,
    p_familia_produto number, p_regiao_cliente varchar2, p_vendedor_externo number, p_tipo_nota number, p_grupo varchar2,
    p_sub_grupo varchar2, p_marca number, p_entrada_saida varchar2, p_produto varchar2, p_grupo_economico number,
    p_tipo_cliente number, p_tipo_insc_estadual varchar2, p_situacao number, p_cidade number, p_estado number,
    p_situacao_tributaria varchar2, p_data varchar2, p_id varchar2) as
  v_data date := to_date(p_data, 'DD/MM/YYYY');
  v_ano number := extract(year from v_data);
  v_mes number := extract(month from v_data);
begin
  delete from temp_meta_segmento where empresa = p_empresa;
  insert into temp_meta_segmento (empresa, filial, cliente, segmento, perc_meta, regiao, vendas_anterior, janeiro, fevereiro, marco,
         abril, maio, junho, julho, agosto, setembro, outubro, novembro, dezembro)
  select p_empresa, p_filial, c.nome||' ('||c.codigo||')', t.descricao, nvl(t.perc_meta, 0), c.regiao_cliente,
         sum(case when extract(year from v.emissao) < v_ano then v.valor else 0 end),
         sum(case when v.mes = 1 then v.valor else 0 end), sum(case when v.mes = 2 then v.valor else 0 end),
         sum(case when v.mes = 3 then v.valor else 0 end), sum(case when v.mes = 4 then v.valor else 0 end),
         sum(case when v.mes = 5 then v.valor else 0 end), sum(case when v.mes = 6 then v.valor else 0 end),
         sum(case when v.mes = 7 then v.valor else 0 end), sum(case when v.mes = 8 then v.valor else 0 end),
         sum(case when v.mes = 9 then v.valor else 0 end), sum(case when v.mes = 10 then v.valor else 0 end),
         sum(case when v.mes = 11 then v.valor else 0 end), sum(case when v.mes = 12 then v.valor else 0 end)
    from (select a.cliente, a.emissao,
                 case when extract(year from a.emissao) = v_ano then extract(month from a.emissao) end mes,
                 nvl(b.valor_item, 0) valor
            from coml_nota a
            join coml_nota_itens b on b.empresa = a.empresa and b.filial = a.filial and b.nota_fiscal = a.nota_fiscal and b.serie = a.serie
            left join v_enge_produto_cadastro e on e.empresa = a.empresa and e.produto = b.produto
           where a.empresa = p_empresa and a.filial = p_filial
             and a.emissao >= to_date('01/01/' || (v_ano - 1), 'DD/MM/YYYY') and a.emissao < last_day(v_data) + interval 1 day
             and (p_situacao is null and a.situacao <> 1 or a.situacao = p_situacao)
             and (p_entrada_saida is null or a.entrada_saida = p_entrada_saida)
             and (p_tipo_nota is null or a.tipo_nota = p_tipo_nota)
             and (p_cliente is null or a.cliente = p_cliente)
             and (p_repres is null or a.repres = p_repres)
             and (p_vendedor_externo is null or a.vendedor_externo = p_vendedor_externo)
             and (p_produto is null or b.produto = p_produto)
             and (p_grupo is null or e.grupo = p_grupo)
             and (p_sub_grupo is null or e.sub_grupo = p_sub_grupo)
             and (p_familia_produto is null or e.familia_produto = p_familia_produto)
             and (p_marca is null or e.marca = p_marca)
             and (p_situacao_tributaria is null or e.situacao_tributaria = p_situacao_tributaria)) v
    join v_coml_cliente c on c.codigo = v.cliente
    left join coml_tipo_cliente t on t.codigo = c.tipo_cliente
    left join sist_cidade g on g.codigo = c.cidade
   where (p_grupo_economico is null or c.grupo_economico = p_grupo_economico)
     and (p_tipo_cliente is null or c.tipo_cliente = p_tipo_cliente)
     and (p_regiao_cliente is null or c.regiao_cliente = p_regiao_cliente)
     and (p_cidade is null or c.cidade = p_cidade)
     and (p_estado is null or g.estado = p_estado)
     and (p_tipo_insc_estadual is null
          or case when upper(c.insc_estadual) = 'ISENTO' then 'I' when c.insc_estadual is not null then 'C' else 'N' end = p_tipo_insc_estadual)
   group by c.codigo, c.nome, t.descricao, t.perc_meta, c.regiao_cliente;
  update temp_meta_segmento
     set meta_atual = round(vendas_anterior * (100 + perc_meta) * 0.01, 2),
         total_metas_real = janeiro + fevereiro + marco + abril + maio + junho + julho + agosto + setembro + outubro + novembro + dezembro
   where empresa = p_empresa;
  update temp_meta_segmento
     set meta_media_mensal = round(meta_atual * power(12, -1), 2), real_media_mensal = round(total_metas_real * power(v_mes, -1), 2)
   where empresa = p_empresa;
end;
/
