DELIMITER /

-- 043 FormEntradaNota (9862), the incoming invoice entry: the columns of admm_aviso(_itens) that
-- the entry readers (FormRelatNFArvore's third-party entries) and the entry screen use.
alter table admm_aviso add if not exists (modelo varchar2(3), data_estoque date, nat_operacao_seq number(5), frete varchar2(3),
  perc_icms_frete number(7,2), valor_ipi_frete number(15,2), ipi_frete varchar2(1), valor_acrescimo number(15,2),
  valor_desconto_nota number(15,2), perc_desconto number(7,2), valor_desconto number(15,2), condicao_pagto number(10),
  parcelas number(3), vencto_primeira date, data_custo varchar2(1), obs varchar2(2000), titulo_padrao number(10), login number(10))
/
alter table admm_aviso_itens add if not exists (unidade_uso varchar2(10), fator_conversao number(15,6), lote varchar2(30), cfop_seq number(5),
  valor_iss number(15,2), valor_pis number(15,2), valor_cofins number(15,2), perc_desconto number(7,2), perc_icms number(7,2),
  perc_ipi number(7,2))
/
-- The payables' standard title numbers, as crec_titulo numbers the receivables'.
alter table sist_sequencias_filial add if not exists cpag_titulo number(10) default 1
/

-- Undoes a delivered entry (situacao 3): its items leave stock (operation 46) and its payables
-- go; an entry in any other state has nothing to undo.
create or replace procedure EstornaAviso(p_empresa number, p_filial number, p_aviso number, p_login number) as
  v_mensagem varchar2(500);
  v_erro varchar2(1);
begin
  for r in (select a.fornecedor, a.docto_entrada, nvl(a.data_estoque, a.data_entrada) data_estoque, b.produto, b.qtde, nvl(p.pilha, 0) pilha
              from admm_aviso a join admm_aviso_itens b on b.empresa = a.empresa and b.filial = a.filial and b.aviso = a.aviso
              left join v_enge_produto_cadastro p on p.empresa = b.empresa and p.produto = b.produto
             where a.empresa = p_empresa and a.filial = p_filial and a.aviso = p_aviso and a.situacao = 3) loop
    pkgEstoque.MovimentaEstoque(p_empresa, p_filial, 1, r.pilha, null, 46, r.produto, r.qtde, r.docto_entrada, p_login,
      'Estorno do aviso ' || p_aviso, date_format(r.data_estoque, '%d/%m/%Y'), null, null, null, r.fornecedor, v_mensagem, v_erro);
  end loop;
  delete from cpag_titulo
   where empresa = p_empresa and filial = p_filial and aviso = p_aviso
     and titulo_padrao = (select titulo_padrao from admm_aviso where empresa = p_empresa and filial = p_filial and aviso = p_aviso and situacao = 3);
end;
/

-- Finalises an open entry: its items go into stock 1 through pkgEstoque (operation 45), its
-- value into payables of the supplier, one a month from the first due date, under one standard
-- title (the next of the branch), and the entry is delivered (situacao 3).
create or replace procedure FinalizaAviso(p_empresa number, p_filial number, p_aviso number, p_login number,
  p_titulo_padrao_retorno out number, p_mensagem out varchar2, p_controle_retorno out number) as
  v_existe number;
  v_situacao number;
  v_parcelas number;
  v_valor number(15,2);
  v_parcela number(15,2);
  v_padrao number;
  v_erro varchar2(1);
begin
  select count(*), max(nvl(situacao, 0)), max(greatest(nvl(parcelas, 1), 1)), max(nvl(valor_nota, 0))
    into v_existe, v_situacao, v_parcelas, v_valor
    from admm_aviso where empresa = p_empresa and filial = p_filial and aviso = p_aviso;
  if v_existe = 0 then
    p_mensagem := 'Aviso não encontrado';
    p_controle_retorno := 1;
    return;
  elsif v_situacao <> 0 then
    p_mensagem := 'Somente notas em aberto podem ser finalizadas';
    p_controle_retorno := 2;
    return;
  end if;
  for r in (select a.fornecedor, a.docto_entrada, nvl(a.data_estoque, a.data_entrada) data_estoque, b.produto, b.qtde, nvl(p.pilha, 0) pilha
              from admm_aviso a join admm_aviso_itens b on b.empresa = a.empresa and b.filial = a.filial and b.aviso = a.aviso
              left join v_enge_produto_cadastro p on p.empresa = b.empresa and p.produto = b.produto
             where a.empresa = p_empresa and a.filial = p_filial and a.aviso = p_aviso) loop
    pkgEstoque.MovimentaEstoque(p_empresa, p_filial, 1, r.pilha, null, 45, r.produto, r.qtde, r.docto_entrada, p_login,
      'Aviso de entrada ' || p_aviso, date_format(r.data_estoque, '%d/%m/%Y'), null, null, null, r.fornecedor, p_mensagem, v_erro);
    if v_erro = 'S' then
      p_controle_retorno := 3;
      return;
    end if;
  end loop;
  insert ignore into sist_sequencias_filial (empresa, filial, cpag_titulo) values (p_empresa, p_filial, 1);
  select nvl(cpag_titulo, 1) into v_padrao from sist_sequencias_filial where empresa = p_empresa and filial = p_filial for update;
  update sist_sequencias_filial set cpag_titulo = v_padrao + 1 where empresa = p_empresa and filial = p_filial;
  v_parcela := (v_valor * 100 div v_parcelas) * 0.01;
  for i in 1 .. v_parcelas loop
    insert into cpag_titulo (empresa, filial, titulo, emissao, vencto, situacao, total_nota, saldo, moeda, valor, titulo_padrao,
                             login, fornecedor, aviso)
    select empresa, filial, aviso || '/' || i, data_emissao, add_months(nvl(vencto_primeira, data_entrada), i - 1), 0, valor_nota,
           case when i = v_parcelas then v_valor - v_parcela * (v_parcelas - 1) else v_parcela end, 1,
           case when i = v_parcelas then v_valor - v_parcela * (v_parcelas - 1) else v_parcela end, v_padrao, p_login, fornecedor, aviso
      from admm_aviso where empresa = p_empresa and filial = p_filial and aviso = p_aviso;
  end loop;
  update admm_aviso set situacao = 3, titulo_padrao = v_padrao where empresa = p_empresa and filial = p_filial and aviso = p_aviso;
  p_titulo_padrao_retorno := v_padrao;
  p_mensagem := 'Nota finalizada';
  p_controle_retorno := 0;
end;
/

-- Reopens an entry (situacao 0), undoing what its finalising did.
create or replace procedure ReabreAviso(p_empresa number, p_filial number, p_aviso number, p_login number,
  p_mensagem out varchar2, p_controle_retorno out number) as
begin
  EstornaAviso(p_empresa, p_filial, p_aviso, p_login);
  update admm_aviso set situacao = 0, titulo_padrao = null, data_cancto = null
   where empresa = p_empresa and filial = p_filial and aviso = p_aviso;
  if sql%rowcount = 0 then
    p_mensagem := 'Aviso não encontrado';
    p_controle_retorno := 1;
  else
    p_mensagem := 'Nota reaberta';
    p_controle_retorno := 0;
  end if;
end;
/

-- Cancels an entry (situacao 1), undoing what its finalising did.
create or replace procedure CancelaAviso(p_empresa number, p_filial number, p_aviso number, p_login number,
  p_mensagem out varchar2, p_controle_retorno out number) as
begin
  EstornaAviso(p_empresa, p_filial, p_aviso, p_login);
  update admm_aviso set situacao = 1, titulo_padrao = null, data_cancto = sysdate
   where empresa = p_empresa and filial = p_filial and aviso = p_aviso;
  if sql%rowcount = 0 then
    p_mensagem := 'Aviso não encontrado';
    p_controle_retorno := 1;
  else
    p_mensagem := 'Nota cancelada';
    p_controle_retorno := 0;
  end if;
end;
/
