DELIMITER /

-- 046v1: a forecast typed in the cash flow's forecast grid (046/043 FormFluxoCaixa, adapter
-- SFinanceiro.FINC_FLUXO_CAIXA_PREVISAO) is inserted without a code: it takes the company's next one.
create or replace trigger tgi_finc_fluxo_caixa_previsao before insert on finc_fluxo_caixa_previsao for each row
declare
  v_codigo number;
begin
  if :new.codigo is null then
    select nvl(max(codigo), 0) + 1 into v_codigo from finc_fluxo_caixa_previsao where empresa = :new.empresa;
    :new.codigo := v_codigo;
  end if;
end;
/

-- 046v1: the bank slips of the banks with registered collection (046/043 FormBoleto: 341, 1, 237,
-- 033, 104, 399, 748). proc_gera_boleto registers a title in the account chosen: the account's
-- next slip number is its nosso número, and the title gets the bar code of the FEBRABAN layout
-- (bank, currency 9, check digit, due-date factor, value, then the account's own field: wallet,
-- nosso número, branch and account) and its typed line. A title already registered in that
-- account is left as it is (a reprint). p_controle 0 when done; 1 with p_mensagem when the title
-- or the account is missing.
create or replace package pkgCobrancaEscritural as
  procedure proc_gera_boleto(p_empresa number, p_filial number, p_titulo varchar2, p_conta_corrente number,
    p_login number, p_tipo_cobranca number, p_controle out number, p_mensagem out varchar2);
end;
/

create or replace package body pkgCobrancaEscritural as
  -- Modulo 10: weights 2 and 1 from the right, the digits of each product summed.
  function dv_modulo_10(p_numero varchar2) return number as
    v_soma number := 0;
    v_peso number := 2;
    v_produto number;
  begin
    for i in reverse 1 .. length(p_numero) loop
      v_produto := to_number(substr(p_numero, i, 1)) * v_peso;
      v_soma := v_soma + (v_produto div 10) + mod(v_produto, 10);
      v_peso := 3 - v_peso;
    end loop;
    return mod(10 - mod(v_soma, 10), 10);
  end;

  -- Modulo 11 of the bar code: weights 2 to 9 from the right; 0, 10 and 11 give 1.
  function dv_modulo_11(p_numero varchar2) return number as
    v_soma number := 0;
    v_peso number := 2;
    v_dv number;
  begin
    for i in reverse 1 .. length(p_numero) loop
      v_soma := v_soma + to_number(substr(p_numero, i, 1)) * v_peso;
      v_peso := case when v_peso = 9 then 2 else v_peso + 1 end;
    end loop;
    v_dv := 11 - mod(v_soma, 11);
    return case when v_dv in (0, 10, 11) then 1 else v_dv end;
  end;

  procedure proc_gera_boleto(p_empresa number, p_filial number, p_titulo varchar2, p_conta_corrente number,
    p_login number, p_tipo_cobranca number, p_controle out number, p_mensagem out varchar2) as
    v_vencto date;
    v_saldo number;
    v_nosso varchar2(100);
    v_conta_titulo varchar2(100);
    v_cnb number;
    v_agencia varchar2(10);
    v_conta varchar2(20);
    v_carteira number;
    v_sequencia number;
    v_fator number;
    v_barras varchar2(44);
    v_campo1 varchar2(9);
    v_campo2 varchar2(10);
    v_campo3 varchar2(10);
  begin
    p_controle := 0;
    p_mensagem := null;
    select vencto, saldo, nosso_numero, conta_banco into v_vencto, v_saldo, v_nosso, v_conta_titulo
      from crec_titulo where empresa = p_empresa and titulo = p_titulo;
    select cnb, agencia, conta_corrente, decode(p_tipo_cobranca, 1, carteira_sem_registro, carteira), nvl(sequencia_bloqueto, 0)
      into v_cnb, v_agencia, v_conta, v_carteira, v_sequencia
      from cont_conta_banco where empresa = p_empresa and filial = p_filial and codigo = p_conta_corrente;
    if v_nosso is not null and v_conta_titulo = cast(p_conta_corrente as char(20)) then
      return;
    end if;
    v_sequencia := v_sequencia + 1;
    update cont_conta_banco set sequencia_bloqueto = v_sequencia
     where empresa = p_empresa and filial = p_filial and codigo = p_conta_corrente;
    v_nosso := lpad(v_sequencia, 11, '0');
    -- Days since 7 Oct 1997; from 10000 on the factor starts again at 1000.
    v_fator := datediff(v_vencto, date '1997-10-07');
    if v_fator > 9999 then
      v_fator := mod(v_fator - 10000, 9000) + 1000;
    end if;
    v_barras := lpad(v_cnb, 3, '0') || '9' || lpad(v_fator, 4, '0') || lpad(round(v_saldo * 100), 10, '0')
             || lpad(nvl(v_carteira, 0), 3, '0') || v_nosso
             || lpad(nvl(regexp_replace(v_agencia, '[^0-9]', ''), '0'), 4, '0')
             || lpad(nvl(regexp_replace(v_conta, '[^0-9]', ''), '0'), 7, '0');
    v_barras := substr(v_barras, 1, 4) || dv_modulo_11(v_barras) || substr(v_barras, 5);
    v_campo1 := substr(v_barras, 1, 4) || substr(v_barras, 20, 5);
    v_campo2 := substr(v_barras, 25, 10);
    v_campo3 := substr(v_barras, 35, 10);
    update crec_titulo
       set nosso_numero = v_nosso, nosso_numero_formatado = v_nosso || '-' || dv_modulo_11(v_nosso),
           codigo_barras = v_barras, carteira = v_carteira, banco = v_cnb, conta_banco = cast(p_conta_corrente as char(20)),
           barras_representacao = substr(v_campo1, 1, 5) || '.' || substr(v_campo1, 6) || dv_modulo_10(v_campo1) || ' '
                               || substr(v_campo2, 1, 5) || '.' || substr(v_campo2, 6) || dv_modulo_10(v_campo2) || ' '
                               || substr(v_campo3, 1, 5) || '.' || substr(v_campo3, 6) || dv_modulo_10(v_campo3) || ' '
                               || substr(v_barras, 5, 1) || ' ' || substr(v_barras, 6, 14)
     where empresa = p_empresa and titulo = p_titulo;
    -- FormBoleto opens a transaction for this call and never commits it: the procedure does.
    commit;
  exception
    when no_data_found then
      p_controle := 1;
      p_mensagem := 'Título ' || p_titulo || ' ou conta ' || p_conta_corrente || ' não encontrado';
  end;
end;
/
