DELIMITER /
-- 043 order entry (FormPedidoDelivery, FormPedidoVarejo, FormPedidoLoja, View/FormFood): the notes
-- that can be added to an item, the products whose price each note adds, the kits and the plan
-- credits that a table's order uses.
create table fisc_obs_nota (
  codigo number(10) not null primary key,
  nome varchar2(200)
)
/
create table fisc_obs_nota_produto (
  empresa number(5) not null,
  filial number(5) not null,
  codigo_obs number(10) not null,
  produto varchar2(100) not null
)
/
create table enge_kit (
  empresa number(5) not null,
  filial number(5) not null,
  produto varchar2(100) not null,
  codigo_kit number(10),
  desconto number(15,2)
)
/
create table coml_pedido_credito (
  empresa number(5) not null,
  filial number(5) not null,
  pedido varchar2(100) not null,
  credito number(10),
  descricao varchar2(400),
  data date,
  valor number(15,2),
  cliente number(10),
  login number(10),
  filial_credito number(5),
  qtde number(15,4)
)
/

-- A product's quantity in a branch's own stock (all its stock places when p_estoque is null).
create or replace function f_esto_qtde_estoque_local(p_empresa number, p_filial number, p_produto varchar2, p_estoque number) return number as
begin
  return f_esto_qtde_estoque(p_empresa, p_filial, p_produto, p_estoque);
end;
/
-- The quantity of a product that stands in stock to be sold, in every branch: a product that is
-- not a sales product ('V', 'S') is offered for sale while it has some.
create or replace function f_esto_venda(p_empresa number, p_tipo_produto varchar2, p_produto varchar2) return number as
  v number;
begin
  select nvl(sum(qtde), 0) into v from esto_estoque where empresa = p_empresa and produto = p_produto;
  return v;
end;
/
-- The balance an account of the till (cpag_movto_conta) holds at a moment: what its movements up
-- to then add up to.
create or replace function f_cpag_saldo_anterior(p_empresa number, p_filial number, p_conta number, p_data date) return number as
  v number;
begin
  select nvl(sum(valor), 0) into v from cpag_movto_conta
   where empresa = p_empresa and filial = p_filial and conta = p_conta and emissao <= p_data;
  return v;
end;
/
-- The working days from the day after p_inicio to p_fim: Monday to Friday, less the holidays of
-- the calendar that hold for every city or for the branch's city (View/FormFood's plan credits).
create or replace function f_sist_dias_uteis_periodo(p_empresa number, p_filial number, p_inicio date, p_fim date) return number as
  v_dia date;
  v_cidade number;
  v_feriado number;
  v number := 0;
begin
  select max(cidade) into v_cidade from sist_empresa where empresa = p_empresa and filial = p_filial;
  v_dia := date(p_inicio) + interval 1 day;
  while v_dia <= p_fim loop
    if dayofweek(v_dia) not in (1, 7) then
      select count(*) into v_feriado from sist_feriado_calendario
       where date(data) = v_dia and (cidade is null or cidade = v_cidade);
      if v_feriado = 0 then
        v := v + 1;
      end if;
    end if;
    v_dia := v_dia + interval 1 day;
  end loop;
  return v;
end;
/
