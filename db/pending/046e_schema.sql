DELIMITER /
-- 046 Form0139 (issue 13): a raw material's last purchase in a branch: average cost, date of the
-- last update, last supplier and gross value (also read by 042's PDV export).
create table cust_produto_compra (
  empresa number(10) not null,
  filial number(10) not null,
  produto varchar2(20) not null,
  custo_medio number(15,4),
  ultima_atualizacao date,
  ultimo_fornecedor number(10),
  valor_bruto number(15,4),
  primary key (empresa, filial, produto)
)
/

-- 046 Form0139 (issue 13): the products whose standard formula (enge_ficha_padrao_mat) uses a raw
-- material, with the quantity of it per formula, its share of the formula's quantity (%), and the
-- product's last closed production order
-- (its branch, closing date, lot, quantity made and validity; empty where it was never made).
-- The formula holds no loss: the total is the quantity itself.
create or replace view v_grade_programa_0139 as
select b.empresa, b.material produto_mp, b.produto ficha,
       b.produto || ' - ' || p.desc_produto produto_ficha,
       m.unidade_uso, b.qtde qtde_mp, cast(null as decimal(15,4)) perda_mp, b.qtde qtde_total_mp,
       round(100 * b.qtde * power(nullif((select sum(y.qtde) from enge_ficha_padrao_mat y
                              where y.empresa = b.empresa and y.produto = b.produto), 0), -1), 2) qtde_percentual,
       o.filial filial_fabrica, o.data_fechamento, o.codigo lote, o.qtde_produzida, o.validade
  from enge_ficha_padrao_mat b
  left join v_enge_produto_cadastro p on p.empresa = b.empresa and p.produto = b.produto
  left join v_enge_produto_cadastro m on m.empresa = b.empresa and m.produto = b.material
  left join enge_ordem_producao o on o.empresa = b.empresa and o.produto = b.produto
        and o.data_fechamento = (select max(x.data_fechamento) from enge_ordem_producao x
                                  where x.empresa = b.empresa and x.produto = b.produto)
/
