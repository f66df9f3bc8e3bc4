DELIMITER /

-- The order agenda of a month (FormAgendaEvvanor): one row per customer and product group that
-- bought in the six months before the base date (v_data_base, the month start as DD/MM/YYYY),
-- with its last order (number, date, quantity and price of the group in it, representative), the
-- quantity bought in each of those months (mes_ano_1 the oldest), their monthly average as
-- consumption and the largest of them as the customer's potential. A customer and group already in the agenda of that date keep their row, its call
-- date and notes; the new ones are called on the base date.
create or replace procedure p_coml_agenda_evvanor(p_empresa number, p_filial number, v_data_base varchar2,
    v_data_base_pedido varchar2, p_login number) as
  v_base date;
  v_pedidos date;
  v_codigo number;
begin
  v_base := str_to_date(v_data_base, '%d/%m/%Y');
  v_pedidos := str_to_date(v_data_base_pedido, '%d/%m/%Y');
  select nvl(max(codigo), 0) into v_codigo from coml_agenda_evvanor where empresa = p_empresa and filial = p_filial;
  insert into coml_agenda_evvanor (empresa, filial, codigo, data_base, data_para_compra, cliente, grupo_produto,
         ultima_compra, consumo, potencial, mes_ano_1, mes_ano_2, mes_ano_3, mes_ano_4, mes_ano_5, mes_ano_6,
         mes_ano_1_valor, mes_ano_2_valor, mes_ano_3_valor, mes_ano_4_valor, mes_ano_5_valor, mes_ano_6_valor, login)
  select p_empresa, p_filial, v_codigo + row_number() over (order by x.cliente, x.grupo), v_base, v_base,
         x.cliente, x.grupo, x.ultima_compra, x.total * power(6, -1), greatest(x.m1, x.m2, x.m3, x.m4, x.m5, x.m6),
         date_format(v_pedidos - interval 6 month, '%m/%Y'), date_format(v_pedidos - interval 5 month, '%m/%Y'),
         date_format(v_pedidos - interval 4 month, '%m/%Y'), date_format(v_pedidos - interval 3 month, '%m/%Y'),
         date_format(v_pedidos - interval 2 month, '%m/%Y'), date_format(v_pedidos - interval 1 month, '%m/%Y'),
         x.m1, x.m2, x.m3, x.m4, x.m5, x.m6, p_login
    from (select p.cliente, m.grupo, max(p.emissao) ultima_compra, sum(i.qtde) total,
                 sum(case when p.emissao < v_pedidos - interval 5 month then i.qtde else 0 end) m1,
                 sum(case when p.emissao >= v_pedidos - interval 5 month and p.emissao < v_pedidos - interval 4 month then i.qtde else 0 end) m2,
                 sum(case when p.emissao >= v_pedidos - interval 4 month and p.emissao < v_pedidos - interval 3 month then i.qtde else 0 end) m3,
                 sum(case when p.emissao >= v_pedidos - interval 3 month and p.emissao < v_pedidos - interval 2 month then i.qtde else 0 end) m4,
                 sum(case when p.emissao >= v_pedidos - interval 2 month and p.emissao < v_pedidos - interval 1 month then i.qtde else 0 end) m5,
                 sum(case when p.emissao >= v_pedidos - interval 1 month then i.qtde else 0 end) m6
            from coml_pedido p
            join coml_pedido_itens i on i.empresa = p.empresa and i.filial = p.filial and i.pedido = p.pedido
            join enge_produto e on e.empresa = i.empresa and e.produto = i.produto
            join enge_produto_mestre m on m.empresa = e.empresa and m.codigo = e.produto_mestre
           where p.empresa = p_empresa and p.filial = p_filial and p.data_canc is null and m.grupo is not null
             and p.emissao >= v_pedidos - interval 6 month and p.emissao < v_pedidos
           group by p.cliente, m.grupo) x
   where not exists (select 1 from coml_agenda_evvanor a
                      where a.empresa = p_empresa and a.filial = p_filial and a.data_base = v_base
                        and a.cliente = x.cliente and a.grupo_produto = x.grupo);
  -- The last order of each new row: the latest of the customer holding the group on its last purchase day.
  update coml_agenda_evvanor a
     set a.ultimo_pedido = (select max(p.pedido) from coml_pedido p, coml_pedido_itens i, enge_produto e, enge_produto_mestre m
                             where p.empresa = a.empresa and p.filial = a.filial and p.cliente = a.cliente
                               and p.emissao = a.ultima_compra and p.data_canc is null
                               and i.empresa = p.empresa and i.filial = p.filial and i.pedido = p.pedido
                               and e.empresa = i.empresa and e.produto = i.produto
                               and m.empresa = e.empresa and m.codigo = e.produto_mestre and m.grupo = a.grupo_produto)
   where a.empresa = p_empresa and a.filial = p_filial and a.codigo > v_codigo;
  update coml_agenda_evvanor a
     set a.repres = (select p.repres from coml_pedido p
                      where p.empresa = a.empresa and p.filial = a.filial and p.pedido = a.ultimo_pedido),
         a.ultima_qtde = (select sum(i.qtde) from coml_pedido_itens i, enge_produto e, enge_produto_mestre m
                           where i.empresa = a.empresa and i.filial = a.filial and i.pedido = a.ultimo_pedido
                             and e.empresa = i.empresa and e.produto = i.produto
                             and m.empresa = e.empresa and m.codigo = e.produto_mestre and m.grupo = a.grupo_produto),
         a.ultimo_preco = (select max(i.preco_unitario) from coml_pedido_itens i, enge_produto e, enge_produto_mestre m
                            where i.empresa = a.empresa and i.filial = a.filial and i.pedido = a.ultimo_pedido
                              and e.empresa = i.empresa and e.produto = i.produto
                              and m.empresa = e.empresa and m.codigo = e.produto_mestre and m.grupo = a.grupo_produto)
   where a.empresa = p_empresa and a.filial = p_filial and a.codigo > v_codigo;
end;
/
