DELIMITER /
-- Order statuses beyond the fixed 0 (open), 1 (cancelled) and 2 (invoiced), read by the orders
-- report tree (142): code, name, and the group it counts in (A in portfolio, F invoiced,
-- C cancelled).
create table if not exists coml_pedido_situacao (
  codigo number(5) not null,
  nome varchar2(100),
  situacao varchar2(1),
  primary key (codigo)
)
/

-- The customers' analysis of the orders report tree (142, sales analysis tab): one row a
-- customer, written by P_CONSULTA_ANALITICA_CLIENTES and read back by the screen.
create table if not exists temp_rel_analitico_cliente (
  cliente number(10),
  nome varchar2(100),
  situacao varchar2(20),
  cidade varchar2(100),
  sigla_estado varchar2(2),
  repres number(10),
  nome_repres varchar2(100),
  data_ultima_compra date,
  valor_ultima_compra number(15,2),
  data_maior_compra date,
  valor_maior_compra number(15,2),
  data_ultima_orc date,
  valor_ultima_orc number(15,2),
  data_maior_orc date,
  valor_maior_orc number(15,2),
  repres_ultima_compra varchar2(100),
  repres_ultima_orc varchar2(100)
)
/

-- Every customer with its representative, then its last and largest purchase and quote (orders
-- of type O) among the company's orders of the period that are not cancelled; p_filial 0 takes
-- every branch. The dates come as the screen's text (dd/mm/yyyy).
create or replace procedure P_CONSULTA_ANALITICA_CLIENTES(p_empresa number, p_filial number, p_data_ini varchar2, p_data_fin varchar2) as
begin
  delete from temp_rel_analitico_cliente;
  insert into temp_rel_analitico_cliente (cliente, nome, situacao, cidade, sigla_estado, repres, nome_repres)
  select c.codigo, c.nome,
         case when c.baixa is not null then 'Inativo' when c.bloqueado = 'S' then 'Bloqueado' else 'Ativo' end,
         g.descricao, h.sigla, c.repres, d.nome
    from v_coml_cliente c
    left join sist_cidade g on g.codigo = c.cidade
    left join sist_estado h on h.codigo = g.estado
    left join v_coml_repres d on d.codigo = c.repres;
  for p in (select a.cliente, a.emissao, a.valor, a.tipo_venda, r.nome nome_repres
              from coml_pedido a left join v_coml_repres r on r.codigo = a.repres
             where a.empresa = p_empresa and (p_filial = 0 or a.filial = p_filial) and a.situacao <> 1
               and trunc(a.emissao) between to_date(p_data_ini, 'DD/MM/YYYY') and to_date(p_data_fin, 'DD/MM/YYYY')
             order by a.emissao) loop
    if p.tipo_venda = 'O' then
      update temp_rel_analitico_cliente set data_ultima_orc = p.emissao, valor_ultima_orc = p.valor, repres_ultima_orc = p.nome_repres
       where cliente = p.cliente;
      update temp_rel_analitico_cliente set data_maior_orc = p.emissao, valor_maior_orc = p.valor
       where cliente = p.cliente and nvl(valor_maior_orc, -1) < p.valor;
    else
      update temp_rel_analitico_cliente set data_ultima_compra = p.emissao, valor_ultima_compra = p.valor, repres_ultima_compra = p.nome_repres
       where cliente = p.cliente;
      update temp_rel_analitico_cliente set data_maior_compra = p.emissao, valor_maior_compra = p.valor
       where cliente = p.cliente and nvl(valor_maior_compra, -1) < p.valor;
    end if;
  end loop;
end;
/
