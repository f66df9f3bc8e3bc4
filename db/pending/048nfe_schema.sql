DELIMITER /
-- NF-e sender QuavoVex (048): an invoice the ERP writes (coml_nota and its coml_nota_itens) reaches
-- the NF-e tables that pkgNFE reads: each item written adds the invoice's NF-e header, with its
-- customer as recipient, where it is missing, and its NF-e item.
create or replace trigger tgi_coml_nota_itens_nfe after insert on coml_nota_itens for each row
begin
  insert ignore into nfe_nota (empresa, filial, nota_fiscal, serie, emissao, valor_nota, obs, desc_nat_operacao, cfop_produto,
    peso_liquido, peso_bruto, cpf_cnpj_destinatario, nome_cli, fantasia_cli, endereco_cli, numero_cli, complemento_cli, bairro_cli,
    codigo_ibge_cliente, cidade_cli, uf_cli, cep_cli, fone_cli, insc_estadual_cli, e_mail)
  select n.empresa, n.filial, n.nota_fiscal, n.serie, n.emissao, nvl(n.valor_nota, 0), n.obs,
         (select max(o.descricao) from fisc_nat_operacao o where o.codigo = n.nat_operacao), nvl(n.nat_operacao, 0),
         nvl(n.peso_liquido, 0), nvl(n.peso_bruto, 0), c.cpf_cnpj, c.nome, c.nome_fantasia, c.endereco, c.numero, c.complemento,
         c.bairro, c.cidade, F_SIST_RETORNA_CIDADE2(c.cidade), F_SIST_RETORNA_SIGLA_ESTADO(c.cidade), c.cep, c.ddd_fone || c.fone,
         nvl(c.insc_estadual, 'ISENTO'), c.e_mail
    from coml_nota n
    left join sist_correntista c on c.codigo = n.cliente
   where n.empresa = :new.empresa and n.filial = :new.filial and n.nota_fiscal = :new.nota_fiscal and n.serie = :new.serie;

  insert ignore into nfe_nota_item (empresa, filial, nota_fiscal, serie, item, produto, descricao, classif_fiscal, cfop, unidade, qtde,
    preco_unitario, valor_item, valor_desconto, lote_estoque, base_icms, perc_icms, valor_icms, base_icms_sub, perc_icms_sub,
    valor_icms_sub, base_ipi, perc_ipi, valor_ipi)
  select :new.empresa, :new.filial, :new.nota_fiscal, :new.serie,
         (select count(*) + 1 from nfe_nota_item i where i.empresa = :new.empresa and i.filial = :new.filial
             and i.nota_fiscal = :new.nota_fiscal and i.serie = :new.serie),
         :new.produto, nvl(:new.descricao, p.desc_produto), p.classif_fiscal, nvl(:new.cfop, n.nat_operacao), nvl(:new.unidade, p.unidade),
         :new.qtde, :new.preco_unitario, :new.valor_item, nvl(:new.valor_desconto, 0), :new.lote_estoque, nvl(:new.base_icms, 0),
         nvl(:new.perc_icms, 0), nvl(:new.valor_icms, 0), nvl(:new.base_icms_sub, 0), nvl(:new.perc_icms_sub, 0),
         nvl(:new.valor_icms_sub, 0), nvl(:new.base_ipi, 0), nvl(:new.perc_ipi, 0), nvl(:new.valor_ipi, 0)
    from coml_nota n
    left join (select max(v.desc_produto) desc_produto, max(v.classif_fiscal) classif_fiscal, max(v.unidade) unidade
                 from v_enge_produto_cadastro v where v.empresa = :new.empresa and v.produto = :new.produto) p on 1 = 1
   where n.empresa = :new.empresa and n.filial = :new.filial and n.nota_fiscal = :new.nota_fiscal and n.serie = :new.serie;
end;
/
