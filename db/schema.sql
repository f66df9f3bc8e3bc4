-- Schema of the Belvebex database on MariaDB in sql_mode=ORACLE (it stands in for the Oracle
-- server): the tables, views, functions, procedures and packages that the programs' SQL names.
-- Each statement ends with a line holding only "/", as in an Oracle script.
DELIMITER /

-- ---------------------------------------------------------------------------------------------
-- What MariaDB lacks of Oracle's built-ins and dictionary
-- ---------------------------------------------------------------------------------------------

-- Oracle's date format model turned into MariaDB's (DD/MM/YYYY HH24:MI:SS and the like).
create or replace function f_sist_formato_data(p_formato varchar2) return varchar2 deterministic as
  v varchar2(200) := upper(nvl(p_formato, 'DD/MM/YYYY HH24:MI:SS'));
begin
  v := replace(v, 'MONTH', '%M');
  v := replace(v, 'YYYY', '%Y');
  v := replace(v, 'RRRR', '%Y');
  v := replace(v, 'YY', '%y');
  v := replace(v, 'RR', '%y');
  v := replace(v, 'HH24', '%H');
  v := replace(v, 'HH12', '%h');
  v := replace(v, 'HH', '%h');
  v := replace(v, 'MI', '%i');
  v := replace(v, 'SS', '%s');
  v := replace(v, 'MM', '%m');
  v := replace(v, 'DD', '%d');
  return v;
end;
/

create or replace function to_date(p_valor varchar2, p_formato varchar2) return date deterministic as
begin
  -- A date given where Oracle would take it as text in its own format arrives here as ISO text.
  if p_valor regexp '^[0-9]{4}-[0-9]{2}-[0-9]{2}' then
    return cast(p_valor as datetime);
  end if;
  return str_to_date(p_valor, f_sist_formato_data(p_formato));
end;
/

-- TO_CHAR(x, format) for numbers and dates (MariaDB's own TO_CHAR takes dates only; the Oracle
-- client stand-in calls this one). Numbers: 9/0 digits, D and G in Brazil's separators, "." and
-- "," as written (de_DE is MariaDB's locale with Brazil's separators); a leading 0 pads with zeros.
create or replace function ora_to_char(p_valor varchar2, p_formato varchar2) return varchar2 deterministic as
  f varchar2(200) := replace(upper(nvl(p_formato, '')), 'FM', '');
  casas int := 0;
  r varchar2(4000);
begin
  if p_valor is null then
    return null;
  end if;
  if p_valor regexp '^[0-9]{4}-[0-9]{2}-[0-9]{2}' then
    return date_format(p_valor, f_sist_formato_data(p_formato));
  end if;
  if instr(f, 'D') > 0 then
    casas := char_length(f) - instr(f, 'D');
    r := format(p_valor, casas, 'de_DE');
    if instr(f, 'G') = 0 then
      r := replace(r, '.', '');
    end if;
  else
    if instr(f, '.') > 0 then
      casas := char_length(f) - instr(f, '.');
    end if;
    r := format(p_valor, casas);
    if instr(f, ',') = 0 then
      r := replace(r, ',', '');
    end if;
  end if;
  if substr(f, 1, 1) = '0' then
    r := lpad(r, char_length(f), '0');
  end if;
  return r;
end;
/

-- TRUNC(date, format) (the Oracle client stand-in calls this one for a date and a format).
create or replace function ora_trunc_data(p_data datetime, p_formato varchar2) return date deterministic as
  f varchar2(20) := upper(nvl(p_formato, 'DD'));
begin
  if p_data is null then
    return null;
  end if;
  if f in ('MONTH', 'MON', 'MM', 'RM') then
    return str_to_date(date_format(p_data, '%Y-%m-01'), '%Y-%m-%d');
  elsif f in ('YEAR', 'YYYY', 'YYY', 'YY', 'Y', 'SYYYY', 'SYEAR', 'RRRR', 'RR') then
    return str_to_date(date_format(p_data, '%Y-01-01'), '%Y-%m-%d');
  elsif f in ('HH', 'HH12', 'HH24') then
    return str_to_date(date_format(p_data, '%Y-%m-%d %H:00:00'), '%Y-%m-%d %H:%i:%s');
  elsif f = 'MI' then
    return str_to_date(date_format(p_data, '%Y-%m-%d %H:%i:00'), '%Y-%m-%d %H:%i:%s');
  end if;
  return str_to_date(date_format(p_data, '%Y-%m-%d'), '%Y-%m-%d');
end;
/

create or replace function initcap(p_valor varchar2) return varchar2 deterministic as
  v varchar2(4000) := lower(p_valor);
  r varchar2(4000) := '';
  novo boolean := true;
  i int := 1;
begin
  if p_valor is null then
    return null;
  end if;
  while i <= char_length(v) loop
    if novo then
      r := r || upper(substr(v, i, 1));
    else
      r := r || substr(v, i, 1);
    end if;
    novo := substr(v, i, 1) not regexp '[[:alnum:]]';
    i := i + 1;
  end loop;
  return r;
end;
/

-- dbms_lob: a temporary LOB starts empty; the client writes its content before binding it.
create or replace package dbms_lob as
  procedure createtemporary(lob_loc in out clob, cache boolean, dur number);
end;
/

create or replace package body dbms_lob as
  procedure createtemporary(lob_loc in out clob, cache boolean, dur number) as
  begin
    lob_loc := '';
  end;
end;
/

-- The Oracle dictionary view of the columns the generic grid screens read: the owner is the
-- user that asks (each user's schema is the database it works in), types in Oracle's names.
create or replace sql security invoker view dba_tab_columns as
select upper(substring_index(current_user(), '@', 1)) owner,
       upper(c.table_name) table_name,
       upper(c.column_name) column_name,
       case when c.data_type in ('decimal', 'double', 'float', 'int', 'bigint', 'smallint', 'tinyint', 'mediumint') then 'NUMBER'
            when c.data_type = 'varchar' then 'VARCHAR2'
            when c.data_type in ('datetime', 'date', 'timestamp') then 'DATE'
            when c.data_type in ('longtext', 'text', 'mediumtext') then 'CLOB'
            when c.data_type in ('longblob', 'blob', 'mediumblob') then 'BLOB'
            else upper(c.data_type) end data_type,
       coalesce(c.character_maximum_length, c.numeric_precision, 22) data_length,
       c.ordinal_position column_id
  from information_schema.columns c
 where c.table_schema = database()
/

-- ---------------------------------------------------------------------------------------------
-- System tables
-- ---------------------------------------------------------------------------------------------

create table sist_empresa (
  empresa number(5) not null,
  filial number(5) not null,
  razao_social varchar2(100),
  fantasia varchar2(60),
  cnpj varchar2(20),
  cidade number(10),
  arquivo_logo varchar2(200),
  sincroniza_sales varchar2(1),
  ambiente_sales varchar2(1),
  token_focus varchar2(200),
  pasta_xml_nfe varchar2(200),
  modelo_nfe varchar2(2),
  nfe_certificado varchar2(200),
  ddd_fone varchar2(4),
  fone varchar2(20),
  tipo_inscricao varchar2(1),
  cnae varchar2(10),
  primary key (empresa, filial)
)
/

create table sist_usuario (
  codigo number(10) not null primary key,
  login varchar2(30) not null,
  nome_usuario varchar2(60),
  senha varchar2(200),
  email varchar2(100),
  empresa number(5),
  filial number(5),
  ativo varchar2(1) default 'S',
  perfil_acesso number(5),
  permite_chat varchar2(1),
  inativa_correntista varchar2(1),
  acesso_completo varchar2(1),
  data_inativo date,
  repres number(7),
  setor number(6),
  exclui_chat varchar2(1),
  ddd_fone number(4),
  fone varchar2(15),
  permite_cupom varchar2(1),
  tipo_usuario_cupom varchar2(1),
  replica_sales varchar2(1),
  nome varchar2(100),
  data_cadastro date,
  acesso_usuarios varchar2(1),
  acesso_hospedes varchar2(1),
  acesso_apto_valores varchar2(1),
  acesso_produto_servicos varchar2(1),
  acesso_lancto_diarias varchar2(1),
  acesso_reservas varchar2(1),
  acesso_fechamento_caixa varchar2(1),
  meuestilo number(2) default 1,
  meuwallpaper number,
  usuario_conectado varchar2(1),
  permite_usar_sql varchar2(1) default 'N'
)
/

create table sist_colunas (
  campo varchar2(60) not null primary key,
  titulo varchar2(100)
)
/

create table sist_check (
  ip varchar2(40) not null primary key
)
/

create table sist_parametro_item (
  empresa number(5) not null,
  filial number(5) not null,
  campo number(10) not null,
  valor varchar2(4000),
  primary key (empresa, filial, campo)
)
/

create table sist_programas_campos (
  programa number(5) not null,
  campo varchar2(60) not null,
  campo_label varchar2(60),
  mostrar varchar2(1) default 'S',
  descricao varchar2(100),
  primary key (programa, campo)
)
/

-- The value of a parameter for a company and branch, or the default given.
create or replace function f_sist_valor_parametrodef(p_empresa number, p_filial number, p_campo number, p_default varchar2) return varchar2 as
  v_valor varchar2(4000);
begin
  select max(valor) into v_valor
    from sist_parametro_item
   where empresa = p_empresa and filial = p_filial and campo = p_campo;
  return nvl(v_valor, p_default);
end;
/

create or replace function f_sist_valor_parametro(p_empresa number, p_filial number, p_campo number) return varchar2 as
begin
  return f_sist_valor_parametrodef(p_empresa, p_filial, p_campo, null);
end;
/

-- The text with its accented letters turned into plain ones, so that descriptions compare and
-- store without accents.
create or replace function f_sist_translate(p_texto varchar2) return varchar2 deterministic as
  de varchar2(100) := 'ÁÀÂÃÄÉÈÊËÍÌÎÏÓÒÔÕÖÚÙÛÜÇÑáàâãäéèêëíìîïóòôõöúùûüçñ';
  para varchar2(100) := 'AAAAAEEEEIIIIOOOOOUUUUCNaaaaaeeeeiiiiooooouuuucn';
  r varchar2(4000) := p_texto;
  i int := 1;
begin
  if p_texto is null then
    return null;
  end if;
  while i <= char_length(de) loop
    r := replace(r, substr(de, i, 1), substr(para, i, 1));
    i := i + 1;
  end loop;
  return r;
end;
/

-- The address of the client of this session.
create or replace function f_sist_ip return varchar2 as
begin
  return substring_index(substring_index(user(), '@', -1), ':', 1);
end;
/



-- ---------------------------------------------------------------------------------------------
-- NF-e
-- ---------------------------------------------------------------------------------------------

-- One row per text node of an NF-e XML file that ImportaXmlNFe loaded for a terminal.
create table nfe_leitura (
  seq_terminal varchar2(20),
  registro varchar2(30),
  item number(10),
  node varchar2(60),
  valor varchar2(4000),
  seq_lote number(10),
  xml_nfe clob
)
/

-- ---------------------------------------------------------------------------------------------
-- Registers and modules: the tables, views and functions of the data-access libraries
-- (SBegin ... SMarketing) and of the lookup lists (ComboBelvebex), written from their SQL.
-- ---------------------------------------------------------------------------------------------

-- Tables, views and functions that the data adapters of SControle (system and party registers) name, written from their SQL.
-- Each statement ends with a line holding only "/".

-- The update log that the licence screens read lives in its own schema, atualizacao.
create database if not exists atualizacao
/

-- The update robot's databases (016): the update service WTS and the licences.
create database if not exists wts
/

create database if not exists basesolrotec
/

create table begincliente (
  codigo number(10) not null,
  nome varchar2(100),
  nivel number,
  grupo number,
  endereco varchar2(100),
  numero varchar2(7),
  bairro varchar2(50),
  cidade varchar2(100),
  estado varchar2(2),
  cep varchar2(9),
  fone_celular number,
  fone number,
  email varchar2(100),
  data_nascimento date,
  login_cadastro number,
  data_cadastro date,
  primary key (codigo)
)
/

create table beginnivel (
  codigo number(5) not null,
  descricao varchar2(100),
  celular number,
  fone number,
  data_nasc date,
  endereco varchar2(100),
  numero varchar2(7),
  e_mail varchar2(100),
  primary key (codigo)
)
/

create table begingrupo (
  nivel number(10) not null,
  codigo number(5) not null,
  descricao varchar2(100),
  celular number,
  fone number,
  data_nasc date,
  endereco varchar2(100),
  numero varchar2(7),
  e_mail varchar2(100),
  primary key (codigo, nivel)
)
/

create table admm_produto_fornecedor (
  empresa number(10) not null,
  produto varchar2(20) not null,
  fornecedor number(7) not null,
  login number,
  codigo_fabricante varchar2(20),
  ultima_atualizacao varchar2(100),
  data date,
  primary key (empresa, produto, fornecedor)
)
/

create table cpag_fornecedor (
  lote_minimo number,
  dias_entrega number,
  prazo_pagto varchar2(50),
  codigo number(10) not null,
  prazo_frete number,
  tipo number,
  conta_contabil number,
  veiculo varchar2(7),
  despesas_administrativa number,
  baixa date,
  condicao_pagto number,
  veiculo_proprio varchar2(1),
  modalidade number,
  informacoes_adicionais varchar2(2000),
  nit_inss_pis number,
  entidade_sindical varchar2(15),
  hora_embarque date,
  replicar_registro varchar2(1),
  replicar_atualizacao varchar2(1),
  conta number(10),
  ramo_atividade number(5),
  primary key (codigo)
)
/

create table fisc_nat_operacao (
  codigo number(5) not null,
  descricao varchar2(200),
  tipo_nota number,
  operacao_icms number,
  operacao_ipi number,
  cupom_fiscal varchar2(1),
  movimenta_estoque varchar2(1),
  ativo varchar2(1),
  sequencial number(2) not null,
  gera_cobranca varchar2(1),
  entrada_saida varchar2(1),
  situacao_trib varchar2(10),
  controle_fiscal number,
  credito_imobilizado varchar2(1),
  especie_nf number,
  finalidade varchar2(100),
  pedido_compra number(5),
  primary key (codigo, sequencial)
)
/

create table sist_estado (
  codigo number(10) not null,
  pais number(5),
  descricao varchar2(100),
  sigla varchar2(10),
  perc_icms number,
  desconto number,
  perc_icms_entrada number,
  codigo_ibge number,
  retem_st varchar2(1),
  perc_fcp number,
  id_sales varchar2(100),
  primary key (codigo)
)
/

create table coml_regiao (
  regiao varchar2(10) not null,
  nome varchar2(100),
  primary key (regiao)
)
/

create table agen_telefone (
  codigo number(10) not null,
  nome varchar2(100),
  pessoa_contato varchar2(100),
  fone varchar2(20),
  celular varchar2(20),
  fax varchar2(20),
  e_mail varchar2(100),
  correntista number,
  fone_alternativo varchar2(20),
  whatsapp varchar2(30),
  primary key (codigo)
)
/

create table coml_tipo_cliente (
  codigo number(10) not null,
  descricao varchar2(100),
  perc_meta number(7,2),
  primary key (codigo)
)
/

create table sist_perfil (
  codigo number(10) not null,
  descricao varchar2(100),
  data_criacao date,
  tipo_liberacao varchar2(2),
  empresa number,
  filial number,
  permite_chat varchar2(1),
  inativa_correntista varchar2(1),
  possui_privilegios varchar2(1),
  primary key (codigo)
)
/

create table sist_perfil_empresas (
  perfil number(10) not null,
  empresa number(10) not null,
  filial number(10) not null,
  primary key (perfil, empresa, filial)
)
/

create table sist_perfil_parametros (
  valor varchar2(100),
  parametro number(10) not null,
  perfil number(10) not null,
  primary key (perfil, parametro)
)
/

create table sist_perfil_programas (
  perfil number(10) not null,
  programa number(10) not null,
  data_permissao date,
  login number,
  primary key (perfil, programa)
)
/

create table sist_programas (
  titulo varchar2(100),
  codigo number(10) not null,
  modulo_05 number,
  tipo varchar2(1),
  tipo_negocio number,
  tipo_programa number,
  path varchar2(200),
  obs varchar2(1000),
  ativo varchar2(1) default 'S',
  primary key (codigo)
)
/

create table sist_programas_relatorio (
  programa number(10) not null,
  parametro varchar2(30) not null,
  descricao varchar2(30),
  sequencia number,
  tipo_campo number,
  alimentar_campo number,
  tamanho_campo number,
  primary key (programa, parametro)
)
/

create table sist_unidade (
  unidade varchar2(10) not null,
  nome varchar2(30),
  primary key (unidade)
)
/

create table sist_correntista (
  codigo number(10) not null,
  cpf_cnpj varchar2(14),
  nome varchar2(100),
  endereco varchar2(50),
  bairro varchar2(50),
  cidade number,
  cep varchar2(9),
  fone varchar2(15),
  celular varchar2(15),
  whatsapp varchar2(30),
  fax varchar2(15),
  e_mail varchar2(200),
  banco number,
  agencia varchar2(6),
  conta varchar2(12),
  obs varchar2(4000),
  insc_estadual varchar2(20),
  bloqueado varchar2(1),
  baixa date,
  data_cadastro date,
  home_page varchar2(200),
  nome_fantasia varchar2(100),
  digito_conta varchar2(2),
  digito_agencia varchar2(2),
  grupo_economico number,
  pessoa_contato varchar2(60),
  motivo_bloqueio varchar2(500),
  data_bloqueio date,
  usuario_bloqueio number,
  numero varchar2(6),
  complemento varchar2(100),
  insc_municipal number,
  ddd_celular number,
  ddd_fax number,
  ddd_fone number,
  fone_2 varchar2(50),
  ddd_fone_2 varchar2(15),
  login number,
  nome_titulo_conta varchar2(60),
  caixa_postal varchar2(10),
  rg varchar2(15),
  comissao number,
  usuario_cadastro number,
  data_alteracao date,
  optante_simples varchar2(1),
  banco_2 number,
  agencia_2 varchar2(6),
  digito_agencia_2 varchar2(2),
  conta_2 varchar2(12),
  digito_conta_2 varchar2(2),
  nome_titular_conta_2 varchar2(60),
  primary key (codigo)
)
/

create table cpag_fornecedor_veiculo (
  fornecedor number(10) not null,
  veiculo varchar2(7) not null,
  primary key (fornecedor, veiculo)
)
/

create table cpag_fornecedor_baixa_credito (
  fornecedor number(10) not null,
  fornecedor_lib number(10) not null,
  primary key (fornecedor, fornecedor_lib)
)
/

create table sist_correntista_atividade (
  correntista number(10) not null,
  atividade varchar2(10) not null,
  municipio number,
  primary key (correntista, atividade)
)
/

create table cont_contabilista (
  codigo number(10) not null,
  crc varchar2(15),
  baixa date,
  primary key (codigo)
)
/

create table coml_repres (
  codigo number(10) not null,
  comissao number,
  cota number,
  supervisor number,
  regiao varchar2(10),
  tipo varchar2(1),
  conta_contabil number,
  tipo_comissao number,
  usuario number,
  comissao_faturamento number,
  comissao_liquidacao number,
  comissao_reduzida number,
  comissao_fixa number,
  login number,
  gerente_vendas number,
  tabela_preco number,
  baixa date,
  representante_ferias varchar2(1),
  empresa number(10) not null,
  primary key (codigo)
)
/

create table coml_repres_regiao (
  repres number(10) not null,
  regiao varchar2(10) not null,
  primary key (repres, regiao)
)
/

create table admm_qualidade_iso (
  codigo number(10) not null,
  tipo number,
  descricao varchar2(30),
  peso number,
  primary key (codigo)
)
/

create table coml_cliente (
  codigo number(10) not null,
  ende_cob varchar2(50),
  bairro_cob varchar2(50),
  cidade_cob number,
  cep_cob varchar2(10),
  suframa number,
  limite_credito number,
  credito_lib varchar2(1),
  paletizado varchar2(1),
  cantoneira varchar2(1),
  plastificado varchar2(1),
  fitado varchar2(1),
  previsao_vendas number,
  livre_comercio varchar2(1),
  codigo_obs_nf number,
  descontos number,
  banco_cobranca number,
  conta_contabil number,
  home_page varchar2(100),
  capital_social number,
  data_nasc_fundacao date,
  naturalidade number,
  local_trab varchar2(100),
  endereco_trab varchar2(100),
  bairro_trab varchar2(100),
  cep_trab varchar2(10),
  cidade_trab number,
  fone_trab varchar2(15),
  data_admissao date,
  salario number,
  fone_cob varchar2(15),
  estado_civil number,
  pai varchar2(100),
  mae varchar2(100),
  conjugue varchar2(100),
  data_ultima_compra date,
  emitir_nota varchar2(1),
  condicao_pagto number,
  prazo_pagto varchar2(50),
  taxa_embarque number,
  cobrar_taxa varchar2(15),
  sos number,
  taxa_cobranca number,
  obs_confidencial varchar2(1000),
  ende_entrega varchar2(50),
  bairro_entrega varchar2(50),
  cidade_entrega number,
  cep_entrega varchar2(9),
  distancia number,
  fone_entrega varchar2(15),
  cargo varchar2(50),
  flg_impfotolito varchar2(1),
  cobranca_bancaria varchar2(1),
  repres number,
  vendedor_externo number,
  tabela_prazo number,
  permite_alterar_prazo varchar2(1),
  regiao_cliente varchar2(10),
  classif_financeira varchar2(3),
  numero_ent varchar2(6),
  numero_cob varchar2(6),
  exibe_vencto_fatura varchar2(1),
  consumidor_final varchar2(1),
  tabela_preco number default 0, -- 0: the general table (Tabela geral), as the order screens read it
  liberacao_pedido date,
  login number,
  tipo_cliente number,
  obs_comercial varchar2(4000),
  agrupa_fatura varchar2(1),
  limite_fixo_variavel varchar2(1),
  transportadora number,
  perc_limite_credito number,
  tipo_frete varchar2(3),
  classif_fiscal number,
  caixa_postal_cob varchar2(10),
  fax_cob varchar2(15),
  identidade varchar2(30),
  sexo varchar2(1),
  dia_semana_pagto number,
  tipo_caminhao number,
  vencto_cadastro date,
  imprimir_data_saida_nf varchar2(1),
  tabela_impostos varchar2(1),
  complemento_cob varchar2(100),
  codigo_endereco_cob number,
  cpf_conjuge varchar2(15),
  cnpj_empresa_trab varchar2(14),
  carteira_motorista number,
  registro_motorista number,
  categoria_motorista varchar2(3),
  emissao_motorista date,
  validade_motorista date,
  nacionalidade varchar2(30),
  pesquisa_satisfacao varchar2(1),
  data_pesquisa_satisfacao date,
  nacionalidade_conjugue varchar2(100),
  estado_civil_conjuge number,
  endereco_conjuge varchar2(50),
  fone_conjuge varchar2(15),
  profissao_conjugue varchar2(100),
  gera_comissao varchar2(1),
  data_nasc_conjugue date,
  rg_conjuge varchar2(15),
  local_trabalho_conjuge varchar2(50),
  salario_conjuge number,
  data_admissao_conjuge date,
  outras_rendas number,
  frequencia_visita varchar2(2),
  visita_segunda varchar2(1),
  visita_terca varchar2(1),
  visita_quarta varchar2(1),
  visita_quinta varchar2(1),
  visita_sexta varchar2(1),
  visita_sabado varchar2(1),
  ordem_visita number,
  volume_medio_semanal number,
  valor_medio_semanal number,
  volume_semanal_concor_a number,
  volume_semanal_concor_b number,
  volume_semanal_concor_c number,
  volume_semanal_concor_d number,
  volume_semanal_concor_e number,
  motivo_inativacao number,
  tipo_sos varchar2(1),
  nao_faturar_icms varchar2(1),
  pre_cadastro number,
  apara number,
  valor_apara number,
  baixa date,
  empresa number(10) not null,
  email_nfe varchar2(100),
  numero_entrega varchar2(100),
  id_sales varchar2(100),
  mensagem_boleto varchar2(400),
  email_pagar varchar2(100),
  codigo_cliente varchar2(20),
  primary key (codigo)
)
/

create table coml_cliente_contato (
  cliente number(10) not null,
  codigo number(10) not null,
  cpf varchar2(11),
  contato varchar2(30),
  cargo varchar2(20),
  email varchar2(50),
  celular varchar2(12),
  aniversario date,
  data_cadastro date,
  msn varchar2(50),
  sexo varchar2(1),
  fone_contato varchar2(12),
  repres_empresa varchar2(1),
  primary key (cliente, codigo)
)
/

create table coml_cliente_dias_semana_pgto (
  cliente number(10) not null,
  dia number(1) not null,
  marcado varchar2(1),
  dia_extenso varchar2(20),
  primary key (cliente, dia)
)
/

create table coml_cliente_dias_faturar (
  cliente number(10) not null,
  dia number(2) not null,
  marcado varchar2(1),
  primary key (cliente, dia)
)
/

create table coml_cliente_atendimento (
  empresa number,
  codigo number(10) not null,
  data_contato date not null,
  informacao varchar2(4000),
  login number,
  primary key (codigo, data_contato)
)
/

create table sist_licenca_clientes (
  codigo number(10) not null,
  chave varchar2(100),
  descricao varchar2(100),
  data_limite_uso date,
  data_instalacao date,
  tipo_negocio varchar2(100),
  numero_licenca varchar2(100),
  atualizacao_apartir_de varchar2(100),
  atualizacao_ate_dia varchar2(100),
  versao_atual varchar2(100),
  cnpj_contrato varchar2(100),
  primary key (codigo)
)
/

create table coml_contrato (
  cliente varchar2(100),
  data_encerramento date,
  codigo number(10),
  empresa number(5),
  filial number(5),
  data_contrato date,
  produto varchar2(20),
  descricao varchar2(200),
  tipo varchar2(10),
  situacao number(5),
  cobrar_at varchar2(60),
  obs varchar2(2000),
  valor_mensal number(15,2),
  valor_obra number(15,2),
  data_vencimento date,
  atualizado varchar2(1),
  numero_parada number(5),
  capacidade varchar2(30),
  qtde number(10)
)
/

create table if not exists atualizacao.atualizados (
  cnpj varchar2(100),
  chave varchar2(50),
  ip varchar2(100),
  maquina varchar2(100),
  data_atualizado date,
  local_arquivo varchar2(100),
  codigo_erro varchar2(100),
  sessao_atualizada varchar2(100),
  usuario_atualizado varchar2(100),
  codigo_arquivo varchar2(100)
)
/

create table if not exists atualizacao.robozenthi (
  sac varchar2(100),
  codigo number(10) not null,
  arquivo varchar2(100),
  data date,
  tipo_atualizacao varchar2(100),
  primary key (codigo)
)
/

create table user_financeiro (
  data date,
  descricao varchar2(100),
  credito number,
  debito number,
  codigo number(5) not null,
  login number(5) not null,
  primary key (login, codigo)
)
/

create table sist_ruas (
  codigo number(5) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table sist_bairro (
  codigo number(5) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table sist_pais (
  codigo number(5) not null,
  sigla varchar2(2),
  codigo_siscomex number,
  descricao varchar2(100),
  data_cadastro date,
  primary key (codigo)
)
/

create table sist_estado_cfop (
  empresa number(5) not null,
  estado number(4) not null,
  tipo_saida number(3) not null,
  cfop number(5) not null,
  cfop_seq number(2) not null,
  filial number(5) not null,
  primary key (empresa, filial, estado, cfop, cfop_seq, tipo_saida)
)
/

create table sist_cidade (
  codigo number(10) not null,
  descricao varchar2(100),
  estado number,
  ibge number,
  codigo_dipj number,
  regiao varchar2(10),
  num_lojas number,
  previsao_venda number,
  ddd number,
  pib number,
  pop_urbana number,
  pop_rural number,
  latitude varchar2(10),
  longitude varchar2(10),
  area varchar2(12),
  altitude varchar2(10),
  ano_criacao number,
  id_sales varchar2(100),
  primary key (codigo)
)
/

create table enge_processo_producao (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(40),
  custo number,
  qtde_dias number,
  processo_tecnico varchar2(40),
  origem_processo varchar2(1),
  maquina number,
  sequencia number,
  tempo number,
  setup varchar2(1),
  situacao number,
  data_inativo date,
  login_que_inativou number,
  primary key (empresa, codigo)
)
/

create table enge_produto_servicos (
  empresa number(10) not null,
  produto varchar2(20) not null,
  servico varchar2(20),
  fornecedor number,
  qtde number,
  valor_unitario number,
  sequencia number(20) not null,
  primary key (empresa, produto, sequencia)
)
/

create table enge_maquina (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  valor_hora_maquina number,
  primary key (empresa, codigo)
)
/

create table enge_produto_usinagem (
  empresa number(10) not null,
  maquina varchar2(20),
  produto varchar2(20) not null,
  horas number,
  sequencia number(20) not null,
  horas_estimadas number,
  primary key (empresa, produto, sequencia)
)
/

create table enge_produto_kit (
  empresa number(10) not null,
  filial number(10) not null,
  codigo_kit varchar2(40) not null,
  produto varchar2(40) not null,
  qtde number,
  valor_item number,
  primary key (empresa, filial, produto, codigo_kit)
)
/

create table enge_produto_mestre (
  empresa number(10) not null,
  codigo varchar2(20) not null,
  codigo_barra varchar2(15),
  descricao varchar2(100),
  data_cadastro date,
  data_inativo date,
  portifolio varchar2(1),
  controla_estoque varchar2(1),
  vende_unitario varchar2(10),
  linha number,
  formato number,
  estoque_minimo number,
  estoque_maximo number,
  grupo varchar2(10),
  sub_grupo varchar2(10),
  pei varchar2(10),
  m3 number,
  classif_fiscal varchar2(20),
  perc_ipi_venda number,
  colecao number,
  unidade varchar2(10),
  tipo_produto varchar2(10),
  estoque varchar2(10),
  data_fabricacao date,
  aplicacao varchar2(1000),
  qtde_por_caixa number,
  situacao_tributaria varchar2(10),
  nom_abreviado varchar2(50),
  marca number,
  prazo_garantia number,
  conta_custo number,
  conta_ativo number,
  unidade_uso varchar2(10),
  qtde_por_pallets number,
  tolerancia_nota number,
  fator_conversao number,
  familia_produto number,
  complemento varchar2(150),
  obs varchar2(500),
  codigo_fabricante_mestre varchar2(30),
  local_estoque varchar2(50),
  pilha number,
  filial_pilha number,
  codigo_nbm varchar2(10),
  limite_estoque_negativo varchar2(10),
  lote_minimo_compra number,
  largura number,
  altura number,
  tipo_material varchar2(10),
  comissao number,
  login number,
  peso_bruto number,
  peso_liquido number,
  revisao varchar2(30),
  posicao varchar2(30),
  modelo varchar2(30),
  local_modelo number,
  grau_dificuldade number,
  comprimento number,
  m2 number,
  conjunto varchar2(30),
  dimensoes varchar2(20),
  bitola varchar2(30),
  litros number,
  tonalidade varchar2(10),
  pecas varchar2(20),
  atualiza_custo_ficha varchar2(10),
  imagem blob,
  desenho varchar2(30),
  dureza varchar2(20),
  materia_prima varchar2(1),
  tipo_embalagem number,
  embalagem_especial varchar2(80),
  genero_produto varchar2(4),
  extipi varchar2(5),
  fator number,
  peso_estimado number,
  peso_bruto_1 number,
  peso_bruto_2 number,
  peso_bruto_3 number,
  peso_usinado_1 number,
  peso_usinado_2 number,
  peso_usinado_3 number,
  polegada varchar2(20),
  espessura number,
  comissao_embalamento number,
  comissao_mesa number,
  comissao_despenca number,
  cor varchar2(5),
  peso varchar2(1),
  cst_ipi number,
  cfop_venda number,
  cfop_compra number,
  origem_situacao_tributaria varchar2(10),
  excecao_ibpt number,
  lote_multiplo number,
  processo number,
  certificado_pcp number,
  peso_realbolo_1 number,
  peso_realbolo_2 number,
  peso_realbolo_3 number,
  peso_realbrutoalim_1 number,
  peso_realbrutoalim_2 number,
  peso_realbrutoalim_3 number,
  certif_analise_quimica varchar2(1),
  certif_tratamento_termico varchar2(1),
  certif_particulas_magneticas varchar2(1),
  certif_outros varchar2(1),
  certif_dureza_em_hb varchar2(1),
  certif_balanceamento varchar2(1),
  certif_liquido_penetrante varchar2(1),
  certif_dimensional varchar2(1),
  certif_ultra_som varchar2(1),
  certif_ensaio_mecanico varchar2(1),
  tipo_processo number,
  protecao number,
  inci varchar2(100),
  controla_lote varchar2(1),
  kit varchar2(1),
  unidade_exp varchar2(10),
  fator_exp number,
  cest varchar2(10),
  login_alteracao number,
  data_alteracao date,
  figura number,
  modelo_tipo varchar2(100),
  luva_exo_tipo varchar2(100),
  qtde_luva number,
  caixa_macho_tipo varchar2(100),
  qtde_macho number,
  indic_prop_estoque number,
  cod_prop_estoque number,
  codigo_barra_proprio varchar2(1),
  conta_custo_receita number,
  sif varchar2(30),
  exige_ctacusto_entr_nota varchar2(100),
  origem_produto varchar2(100),
  codigo_licenciado varchar2(20),
  primary key (empresa, codigo)
)
/

create table enge_produto (
  empresa number(10) not null,
  produto varchar2(20) not null,
  produto_mestre varchar2(20) not null,
  codigo_barra varchar2(20),
  validade date,
  descricao varchar2(100),
  desc_similar varchar2(50),
  nome_fantasia varchar2(30),
  desc_complementar varchar2(50),
  comissao number,
  cor varchar2(20),
  tamanho varchar2(20),
  tonalidade varchar2(20),
  bitola varchar2(30),
  classificacao varchar2(20),
  peso_bruto varchar2(20),
  peso_liquido varchar2(20),
  peso_compl_bruto number,
  peso_compl_bruto2 number,
  peso_compl_liquido number,
  peso_compl_liquido2 number,
  comprimento varchar2(20),
  largura varchar2(20),
  altura number,
  data_inativo date,
  data_cadastro date,
  login varchar2(20),
  codigo_barra_14 varchar2(20),
  codigo_fabricante varchar2(20),
  complemento varchar2(150),
  pontos number,
  comissao_fat number,
  comissao_liq number,
  bonus number,
  login_alteracao number,
  numero_serie varchar2(30),
  primary key (empresa, produto, produto_mestre)
)
/

create table enge_produto_mestre_conversao (
  empresa number(10) not null,
  produto varchar2(20) not null,
  unidade varchar2(6) not null,
  fator number,
  primary key (empresa, produto, unidade)
)
/

create table enge_aplicacao (
  codigo number(10) not null,
  ativo varchar2(1),
  descricao varchar2(100),
  primary key (codigo)
)
/

create table enge_produto_tipo (
  codigo varchar2(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table enge_tipo_protecao (
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table enge_nao_conformidade (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (empresa, codigo)
)
/

create table enge_op_situacao (
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table enge_tamanho (
  codigo varchar2(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table enge_medidas (
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table enge_laudo_inspecao (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (empresa, codigo)
)
/

create table enge_produto_marca (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  marca_associada number,
  primary key (empresa, codigo)
)
/

create table enge_parada_motivo (
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table enge_defeito (
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table enge_solucao (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (empresa, codigo)
)
/

create table enge_acao_preventiva (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (empresa, codigo)
)
/

create table enge_disposicao (
  empresa number(10) not null,
  codigo number(10) not null,
  controle number,
  descricao varchar2(100),
  primary key (empresa, codigo)
)
/

create table enge_desenhista (
  codigo number(10) not null,
  ativo varchar2(1),
  nome varchar2(100),
  primary key (codigo)
)
/

create table enge_formato (
  codigo number(10) not null,
  nome varchar2(100),
  pecas_caixa number,
  m2_caixas number,
  peso_bruto number,
  peso_liquido number,
  caixa_palet number,
  kg_m2 number,
  primary key (codigo)
)
/

create table enge_produto_cor (
  empresa number(10) not null,
  cor varchar2(10) not null,
  ativo varchar2(2),
  descricao varchar2(100),
  primary key (empresa, cor)
)
/

create table enge_material_tipo (
  empresa number(10) not null,
  codigo varchar2(10) not null,
  descricao varchar2(100),
  sequencia number,
  codigo_internacional varchar2(50),
  dureza varchar2(20),
  aq_c_minima number,
  aq_c_maxima number,
  aq_mn_minima number,
  aq_mn_maxima number,
  aq_si_minima number,
  aq_si_maxima number,
  aq_p_minima number,
  aq_p_maxima number,
  aq_s_minima number,
  aq_s_maxima number,
  aq_cr_minima number,
  aq_cr_maxima number,
  aq_ni_minima number,
  aq_ni_maxima number,
  aq_mo_minima number,
  aq_mo_maxima number,
  aq_v_minima number,
  aq_v_maxima number,
  dureza_01_minima number,
  dureza_01_maxima number,
  dureza_02_minima number,
  dureza_02_maxima number,
  dureza_03_minima number,
  dureza_03_maxima number,
  dureza_04_minima number,
  dureza_04_maxima number,
  dureza_05_minima number,
  dureza_05_maxima number,
  dureza_06_minima number,
  dureza_06_maxima number,
  dureza_07_minima number,
  dureza_07_maxima number,
  dureza_08_minima number,
  dureza_08_maxima number,
  dureza_09_minima number,
  dureza_09_maxima number,
  dureza_10_minima number,
  dureza_10_maxima number,
  data_inativo date,
  primary key (empresa, codigo)
)
/

create table enge_grau_dificuldade (
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table coml_ambientes (
  empresa number(10) not null,
  ambiente number(10) not null,
  descricao varchar2(100),
  primary key (empresa, ambiente)
)
/

create table admm_familia_produto (
  empresa number(10) not null,
  codigo number(10) not null,
  nome varchar2(100),
  codigo_pai varchar2(100),
  codigo_barras varchar2(20),
  conta_contabil number,
  pontos_fidelidade number,
  primary key (empresa, codigo)
)
/

create table admm_grupo (
  empresa number(10) not null,
  codigo varchar2(10) not null,
  nome varchar2(100),
  descricao_tabela_preco varchar2(100),
  codigo_barra varchar2(20),
  ativo varchar2(1),
  primary key (empresa, codigo)
)
/

create table admm_sub_grupo (
  empresa number(10) not null,
  grupo varchar2(10) not null,
  sub_grupo varchar2(10) not null,
  nome varchar2(100),
  permite_desconto varchar2(1),
  conta_contabil number,
  ativo varchar2(1),
  primary key (empresa, grupo, sub_grupo)
)
/

create table enge_colecao (
  codigo number(10) not null,
  nome varchar2(100),
  primary key (codigo)
)
/

create table enge_linha (
  colecao number(10) not null,
  linha number(10) not null,
  descricao varchar2(100),
  primary key (colecao, linha)
)
/

create table enge_produto_tipo_estoque (
  tipo varchar2(10) not null,
  estoque number(2) not null,
  primary key (tipo, estoque)
)
/

create table enge_produto_certificado (
  empresa number(10) not null,
  produto varchar2(20) not null,
  certificado varchar2(500),
  data date,
  usuario number,
  codigo number(5) not null,
  data_cadastro date,
  nota_fiscal varchar2(50),
  obs varchar2(500),
  primary key (empresa, produto, codigo)
)
/

create table enge_reclamacao (
  empresa number(10) not null,
  filial number(10) not null,
  protocolo number(20) not null,
  lote varchar2(20),
  produto varchar2(20),
  situacao number,
  data_reclame date,
  data_finalizacao date,
  responsavel varchar2(100),
  reclamacao varchar2(4000),
  solucao varchar2(4000),
  setor varchar2(6),
  codigo_nao_conforme number,
  primary key (empresa, filial, protocolo)
)
/

create table enge_produto_similar (
  empresa number(10) not null,
  produto varchar2(20) not null,
  similar varchar2(20) not null,
  qualidade varchar2(20),
  comentario varchar2(1000),
  primary key (empresa, produto, similar)
)
/

create table enge_produto_agregado (
  empresa number(10) not null,
  produto varchar2(20) not null,
  agregado varchar2(20) not null,
  primary key (empresa, produto, agregado)
)
/

create table enge_cliche_op (
  empresa number,
  filial number,
  codigo number,
  contato varchar2(100),
  aprovado_por varchar2(100),
  cliente varchar2(100),
  faturar_para varchar2(100),
  vendedor varchar2(100),
  data_entrada date,
  data_entrega date,
  usuario number,
  data_sistema date,
  situacao varchar2(100),
  obs varchar2(4000),
  job varchar2(100),
  chave_op number(10) not null,
  numero_fornecedor varchar2(100),
  primary key (chave_op)
)
/

create table enge_cliche_op_produto (
  chave_op number,
  chave_produto varchar2(100) not null,
  empresa number,
  produto varchar2(100),
  lineatura varchar2(100),
  unidade_largura varchar2(100),
  qtde number,
  layout varchar2(100),
  acabamento varchar2(100),
  tamanho_margem varchar2(100),
  obs varchar2(4000),
  situacao varchar2(100),
  impressao_recorte varchar2(100),
  outros_acabamento varchar2(100),
  primary key (chave_produto)
)
/

create table enge_cliche_op_produto_mp (
  chave_op number,
  chave_mp number(15) not null,
  chave_produto varchar2(100),
  empresa number,
  mp varchar2(100),
  qtde number,
  unidade varchar2(100),
  primary key (chave_mp)
)
/

create table enge_cliche_op_etapa (
  empresa number(10) not null,
  filial number(10) not null,
  op number(10) not null,
  sequencia number(3) not null,
  produto varchar2(10) not null,
  etapa varchar2(100),
  data_hora_inicio date,
  data_hora_fim date,
  operador varchar2(100),
  tipo varchar2(100),
  obs varchar2(4000),
  perda varchar2(100),
  mp_aproveitada varchar2(100),
  primary key (empresa, filial, op, produto, sequencia)
)
/

create table esto_pilha (
  empresa number(10) not null,
  filial number(10) not null,
  pilha number(7) not null,
  limite_qtde number,
  formato number,
  grupo varchar2(4),
  liberada varchar2(1),
  descricao varchar2(30),
  prateleira varchar2(15),
  rua varchar2(15),
  primary key (empresa, filial, pilha)
)
/

create table esto_operacao (
  codigo number(10) not null,
  nome varchar2(50),
  tipo_movto varchar2(1),
  permitir_movto_usuario varchar2(1),
  primary key (codigo)
)
/

create table esto_tipo (
  estoque number(10) not null,
  nome varchar2(50),
  permite_movto varchar2(1),
  primary key (estoque)
)
/

create table esto_prateleira (
  empresa number(10) not null,
  filial number(10) not null,
  prateleira varchar2(15) not null,
  rua varchar2(15) not null,
  descricao varchar2(30),
  primary key (empresa, filial, prateleira, rua)
)
/

create table crec_cobranca (
  codigo number(10) not null,
  nome varchar2(100),
  titulo_descontado varchar2(1),
  primary key (codigo)
)
/

create table finc_fluxo_caixa_saldo_inicial (
  empresa number(10) not null,
  filial number(10) not null,
  conta number(5) not null,
  descricao varchar2(100),
  saldo number,
  primary key (empresa, filial, conta)
)
/

create table finc_fluxo_caixa_previsao (
  empresa number(10) not null,
  filial number,
  conta number,
  descricao varchar2(100),
  vencto date,
  credito number,
  debito number,
  codigo number(10) not null,
  primary key (empresa, codigo)
)
/

create table cont_conta_banco (
  codigo number(10) not null,
  nome varchar2(100),
  cnb number,
  agencia varchar2(6),
  digito_agencia varchar2(1),
  conta_corrente varchar2(15),
  digito_conta varchar2(2),
  limite_especial number,
  contato varchar2(25),
  fone varchar2(15),
  fax varchar2(15),
  endereco varchar2(100),
  bairro varchar2(100),
  cidade number,
  cep varchar2(10),
  contrato varchar2(20),
  data_abertura_conta date,
  data_vencto_cadastro date,
  data_cadastro date,
  login_cadastro number,
  ativo varchar2(1),
  data_inativo date,
  usuario_inativacao number,
  ultimo_bordero number,
  conta_contabil number,
  historico_cont_contabil number,
  desc_hist_contabil varchar2(200),
  conta_contabil_desconto number,
  historico_cont_desconto number,
  desc_hist_desconto varchar2(200),
  conta_contabil_abat_dp_desc number,
  historico_cont_abat number,
  desc_hist_abat varchar2(200),
  conta_contab_desconto_pagto number,
  hist_contabil_desconto_pagto number,
  desc_hist_desconto_pagto varchar2(200),
  ultimo_arquivo number,
  ultimo_bordero_cpag number,
  ultimo_arquivo_cpag number,
  sequencia_cheque number,
  path_bordero_remessa varchar2(100),
  path_bordero_retorno varchar2(100),
  especie_bordero number,
  dias_credito number,
  protegida varchar2(1),
  sequencia_bloqueto number,
  codigo_cedente varchar2(20),
  operacao_cedente varchar2(3),
  codigo_cedente_reduzido varchar2(8),
  convenio varchar2(8),
  tipo_cobranca number,
  taxa_boleto_bancario number,
  protestar number,
  modalidade_cobranca number,
  carteira_impressa_boleto varchar2(3),
  seq_bordero_folha number,
  path_bordero_folha varchar2(200),
  empresa number(10) not null,
  filial number(10) not null,
  carteira number,
  carteira_sem_registro number,
  tipo_layout number,
  praca_cobranca varchar2(1),
  fornecedor number,
  primary key (codigo, empresa, filial)
)
/

create table cont_conta_banco_contrato (
  empresa number(10) not null,
  filial number(10) not null,
  codigo number(10) not null,
  conta number,
  produto varchar2(100),
  valor_contratado number,
  valor_parcela number,
  parcelas number,
  data_inicio date,
  data_final date,
  taxa_contrato number,
  taxa_real number,
  primary key (empresa, filial, codigo)
)
/

create table cont_banco_layout (
  conta number(10) not null,
  valor varchar2(40),
  campo varchar2(10) not null,
  empresa number(10) not null,
  filial number(10) not null,
  primary key (empresa, filial, conta, campo)
)
/

create table cont_banco_layout_padrao (
  campo varchar2(10) not null,
  descricao varchar2(50),
  tamanho number,
  tipo_conteudo varchar2(1),
  obs varchar2(2000),
  banco number(10) not null,
  tipo number(10) not null,
  primary key (banco, tipo, campo)
)
/

create table cont_banco (
  codigo number(10) not null,
  descricao varchar2(100),
  path_bordero varchar2(100),
  ultimo_arquivo number,
  logomarca blob,
  codigo_digito_boleto varchar2(10),
  carteiras_homologadas varchar2(200),
  cnab_homologado varchar2(30),
  texto_local_pagto_1 varchar2(120),
  texto_local_pagto_2 varchar2(120),
  instrucoes_1 varchar2(150),
  instrucoes_2 varchar2(150),
  boleto_uso_banco varchar2(20),
  nome_abreviado varchar2(10),
  ultimo_arquivo_folha number,
  primary key (codigo)
)
/

create table cont_especie_titulo (
  banco number(10) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (banco, codigo)
)
/

create table cont_movto_remessa (
  banco number(10) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (banco, codigo)
)
/

create table crec_tipo_movto_retorno (
  cnb number(10) not null,
  codigo number(10) not null,
  nome varchar2(100),
  cobranca number,
  primary key (cnb, codigo)
)
/

create table crec_tipo_ocorrencia_retorno (
  cnb number(10) not null,
  codigo number(10) not null,
  nome varchar2(100),
  primary key (cnb, codigo)
)
/

create table cpag_bordero_tipo_movto (
  banco number(10) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (banco, codigo)
)
/

create table cpag_tipo_ocorrencia_retorno (
  cnb number(10) not null,
  codigo number(10) not null,
  nome varchar2(100),
  codigo_operacao varchar2(10),
  primary key (cnb, codigo)
)
/

create table crec_motivo_rejeicao (
  cnb number(10) not null,
  rejeicao number(10) not null,
  codigo_operacao varchar2(10),
  descricao varchar2(100),
  ocorrencia number(10) not null,
  rowid bigint not null auto_increment unique,
  primary key (cnb, ocorrencia, rejeicao)
)
/

create table crec_titulo_situacao (
  codigo number(10) not null,
  nome varchar2(100),
  permite_movto varchar2(1),
  primary key (codigo)
)
/

create table crec_alinea (
  codigo number(10) not null,
  nome varchar2(100),
  cheque_devolvido varchar2(1),
  primary key (codigo)
)
/

create table cpag_titulo_tipo (
  codigo number(10) not null,
  nome varchar2(100),
  primary key (codigo)
)
/

create table cpag_bordero_forma_lancto (
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table cont_banco_praca_cobranca (
  banco number(10) not null,
  cep number(10) not null,
  primary key (banco, cep)
)
/

create table hotl_apto (
  codigo number(10) not null,
  descricao varchar2(100),
  valor number,
  capacidade number,
  primary key (codigo)
)
/

create table hotl_itens_consumo (
  codigo number(10) not null,
  descricao varchar2(100),
  data_cadastro date,
  valor number,
  foto blob,
  ativo varchar2(1),
  primary key (codigo)
)
/

create table hotl_hospede (
  codigo number(10) not null,
  nome varchar2(100),
  endereco varchar2(100),
  numero varchar2(6),
  bairro varchar2(100),
  cidade varchar2(100),
  estado_pais varchar2(100),
  identidade varchar2(100),
  fone varchar2(100),
  e_mail varchar2(100),
  data_cadastro date,
  acompanhante varchar2(100),
  empresa varchar2(100),
  primary key (codigo)
)
/

create table hotl_reserva (
  codigo number(12) not null,
  data_cadastro date,
  data_inicio date,
  data_fim date,
  hospede number,
  apto number,
  valor_diaria number,
  valor_adiantamento number,
  usuario_reserva number,
  usuario_entrada number,
  total_despesa number,
  valor_dolar number,
  pagto_dinheiro number,
  pagto_cheque number,
  pagto_cartao number,
  pagto_faturado number,
  pagto_cortesia number,
  taxa number,
  data_fechamento date,
  usuario_fechamento number,
  situacao number,
  obs varchar2(4000),
  primary key (codigo)
)
/

create table hotl_reserva_despesas (
  codigo number(12) not null,
  data date,
  reserva number,
  despesa number,
  qtde number,
  valor_unitario number,
  usuario number,
  usuario_estorno number,
  fechamento date,
  data_estorno date,
  primary key (codigo)
)
/

create table hotl_grafico (
  data date,
  apto varchar2(100),
  usuario number,
  valor_diaria number,
  despesas number,
  recebido number
)
/

create table hotl_tipo_apto (
  tipo varchar2(10) not null,
  descricao varchar2(100),
  valor number,
  primary key (tipo)
)
/

create table hotl_proforma (
  codigo number(10) not null,
  nome varchar2(100),
  telefone varchar2(100),
  data_cadastro date,
  usuario_cadastro number,
  empresa varchar2(100),
  primary key (codigo)
)
/

create table hotl_proforma_itens (
  proforma number(10) not null,
  periodo_inicial date,
  periodo_final date,
  quarto varchar2(3) not null,
  qtde number,
  primary key (proforma, quarto)
)
/

create table mark_empresas (
  nome_fantasia varchar2(100),
  pessoa_contato varchar2(100),
  fone varchar2(100),
  data_agenda date,
  representante number,
  ramo_atividade number,
  situacao_concluido_motivo number,
  codigo number(10) not null,
  empresa number(10),
  regiao varchar2(10),
  cidade number(10),
  obs varchar2(4000),
  primary key (codigo)
)
/

create table mark_empresas_atendimento (
  data_contato date,
  login number,
  empresa number(5) not null,
  codigo number(10) not null,
  informacao varchar2(4000)
)
/

create table mark_situacao_concluido (
  codigo number(10) not null,
  descricao varchar2(100),
  primary key (codigo)
)
/

create table mark_pontos_fidelidade (
  empresa number(10) not null,
  codigo number(15) not null,
  representante number,
  cliente number,
  data date,
  historico varchar2(500),
  pontos number,
  vencto date,
  tipo number,
  primary key (codigo, empresa)
)
/

create table enge_produto_classif (
  empresa number(10) not null,
  classificacao varchar2(20) not null,
  descricao varchar2(200),
  primary key (empresa, classificacao)
)
/

create table rhum_setor (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(200),
  primary key (empresa, codigo)
)
/

create table cust_plano_contas (
  empresa number(10) not null,
  codigo number(10) not null,
  titulo varchar2(100),
  conta_pai number(10),
  nivel number(15,4),
  receita_despesa varchar2(1),
  setor number(10),
  tipo_dre number(2),
  primary key (empresa, codigo)
)
/

create table fisc_classif_fiscal (
  codigo varchar2(20) not null,
  descricao varchar2(200),
  reduzido varchar2(100),
  primary key (codigo)
)
/

create table cont_plano_contas (
  empresa number(10) not null,
  codigo number(10) not null,
  titulo varchar2(100),
  nivel number(15,4),
  reduzido varchar2(100),
  tipo_dre number(2),
  primary key (empresa, codigo)
)
/

create table cont_niveis (
  empresa number(10) not null,
  nivel number(15,4) not null,
  tamanho number(15,4),
  primary key (empresa, nivel)
)
/

create table cont_historico_contabil (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(200),
  primary key (empresa, codigo)
)
/

create table sist_grupo_economico (
  codigo number(10) not null,
  descricao varchar2(200),
  primary key (codigo)
)
/

create table cust_produto_venda_mestre (
  empresa number(10) not null,
  filial number(10) not null,
  tabela number(10) not null,
  nome varchar2(100),
  data_baixa date,
  primary key (empresa, filial, tabela)
)
/

create table fisc_atividade_municipal (
  municipio number(10) not null,
  codigo varchar2(20) not null,
  descricao varchar2(200),
  primary key (municipio, codigo)
)
/

create table cpag_tipo_fornecedor (
  codigo number(10) not null,
  descricao varchar2(200),
  primary key (codigo)
)
/

create table cpag_modalidade_fornecedor (
  codigo number(10) not null,
  descricao varchar2(200),
  primary key (codigo)
)
/

create table coml_condicoes_pagto (
  empresa number(10) not null,
  codigo number(10) not null,
  descricao varchar2(200),
  tipo_baixa number(5),
  considera_faturamento varchar2(1),
  primary key (empresa, codigo)
)
/

create table cpag_veiculo (
  placa varchar2(20) not null,
  nome_motorista varchar2(100),
  primary key (placa)
)
/

create table sist_correntista_empresa (
  correntista number(10) not null,
  empresa number(10) not null,
  replicar_registro varchar2(1),
  primary key (correntista, empresa)
)
/

create table enge_produto_genero (
  codigo varchar2(20) not null,
  descricao varchar2(200),
  primary key (codigo)
)
/

create table fisc_classif_fiscal_extipi (
  classif_fiscal varchar2(20) not null,
  codigo_ex varchar2(20) not null,
  descricao varchar2(200),
  primary key (classif_fiscal, codigo_ex)
)
/

create table sist_tipo_negocio (
  codigo number(10) not null,
  descricao varchar2(200),
  primary key (codigo)
)
/

create table sist_moeda (
  codigo number(10) not null,
  sigla varchar2(20),
  descricao varchar2(100),
  primary key (codigo)
)
/

create table coml_pedido (
  empresa number(10) not null,
  filial number(10) not null,
  pedido number(10) not null,
  cliente number(10),
  repres number(10),
  emissao date,
  situacao varchar2(100),
  pedido_internet number(10),
  data_canc date,
  usuario_ultima_atualizacao varchar2(100),
  motivo_canc varchar2(4000),
  data_acerto_comissao date,
  titulo_comissao number(10),
  nat_operacao number(10),
  nat_operacao_seq number(10),
  impresso varchar2(100),
  data_inicio date,
  mesa number(10),
  cupom_fiscal number(10),
  gerado_arquivo_ecf varchar2(100),
  obs varchar2(4000),
  desconto number(15,2),
  condicao_pagto number(5),
  data_sistema date,
  credenciada number(10),
  nr_cartao number(16),
  valor number(15,2),
  pendente_liberacao varchar2(1),
  lib_credito date,
  tipo_venda varchar2(1),
  login number(10),
  op varchar2(20),
  inicio_producao date,
  previsao_coleta date,
  data_coleta date,
  transp number(10),
  obs_frete varchar2(4000),
  pneu varchar2(1),
  programa number(10),
  perc_desconto number(5,2) default 0,
  pedido_cliente varchar2(20),
  conveniada number(10),
  frete varchar2(3),
  faturar varchar2(1),
  parcelas number(3),
  vencto_primeira date,
  tipo varchar2(1),
  forma_pagamento number(10),
  prazo varchar2(50),
  pedido_fechamento number(10),
  filial_pedido_fechamento number(10),
  data_aprovacao date,
  bloqueado date,
  login_lib_bloqueio varchar2(30),
  data_fechamento date,
  lib_comercial date,
  supervisor number(10),
  vendedor_externo number(10),
  moeda number(10),
  primary key (empresa, filial, pedido)
)
/

create table cust_produto_venda (
  empresa number(10) not null,
  filial number(10) not null,
  codigo_tabela number(10),
  produto varchar2(20) not null,
  valor_liquido number(15,4),
  preco_vista number(15,4),
  valor_liquido_sos number(15,4),
  idsales varchar2(100),
  unique (empresa, filial, codigo_tabela, produto)
)
/

create table if not exists atualizacao.tabela_erros (
  codigo number(10) not null primary key,
  descricao varchar2(200)
)
/

-- A customer is a party of sist_correntista with its commercial data in coml_cliente.
create or replace view v_coml_cliente as
select a.*, b.cpf_cnpj, b.nome, b.endereco, b.bairro, b.cidade, b.cep, b.fone, b.celular, b.whatsapp, b.fax, b.e_mail, b.banco, b.agencia, b.conta, b.obs, b.insc_estadual, b.bloqueado, b.data_cadastro, b.nome_fantasia, b.digito_conta, b.digito_agencia, b.grupo_economico, b.pessoa_contato, b.motivo_bloqueio, b.data_bloqueio, b.usuario_bloqueio, b.numero, b.complemento, b.insc_municipal, b.ddd_celular, b.ddd_fax, b.ddd_fone, b.fone_2, b.ddd_fone_2, b.nome_titulo_conta, b.caixa_postal, b.rg, b.comissao, b.usuario_cadastro, b.data_alteracao, b.optante_simples, b.banco_2, b.agencia_2, b.digito_agencia_2, b.conta_2, b.digito_conta_2, b.nome_titular_conta_2,
       b.endereco || ', ' || b.numero endereco_com_numero,
       a.ende_cob || ', ' || a.numero_cob ende_cobranca_com_numero,
       a.ende_entrega || ', ' || a.numero_entrega ende_entrega_com_numero,
       a.bairro_entrega bairro_ent, a.cidade_entrega cidade_ent, a.cep_entrega cep_ent,
       a.ende_entrega endereco_ent
  from coml_cliente a, sist_correntista b
 where a.codigo = b.codigo
/

-- A sales representative is a party of sist_correntista with its data in coml_repres.
create or replace view v_coml_repres as
select a.*, b.cpf_cnpj, b.nome, b.endereco, b.bairro, b.cidade, b.cep, b.fone, b.celular, b.fax, b.e_mail, b.banco, b.agencia, b.conta, b.obs, b.insc_estadual, b.bloqueado, b.data_cadastro, b.home_page, b.nome_fantasia, b.digito_conta, b.digito_agencia, b.grupo_economico, b.pessoa_contato, b.motivo_bloqueio, b.data_bloqueio, b.usuario_bloqueio, b.numero, b.complemento, b.insc_municipal, b.ddd_celular, b.ddd_fax, b.ddd_fone, b.fone_2, b.ddd_fone_2, b.nome_titulo_conta, b.caixa_postal, b.rg, b.usuario_cadastro, b.data_alteracao, b.optante_simples, b.banco_2, b.agencia_2, b.digito_agencia_2, b.conta_2, b.digito_conta_2, b.nome_titular_conta_2
  from coml_repres a, sist_correntista b
 where a.codigo = b.codigo
/

-- A supplier is a party of sist_correntista with its purchasing data in cpag_fornecedor; atividade
-- is the party's first activity.
create or replace view v_cpag_fornecedor as
select a.*, b.cpf_cnpj, b.nome, b.endereco, b.bairro, b.cidade, b.cep, b.fone, b.celular, b.fax, b.e_mail, b.banco, b.agencia, b.obs, b.insc_estadual, b.bloqueado, b.data_cadastro, b.home_page, b.nome_fantasia, b.digito_conta, b.digito_agencia, b.grupo_economico, b.pessoa_contato, b.motivo_bloqueio, b.data_bloqueio, b.usuario_bloqueio, b.numero, b.complemento, b.insc_municipal, b.ddd_celular, b.ddd_fax, b.ddd_fone, b.fone_2, b.ddd_fone_2, b.login, b.nome_titulo_conta, b.caixa_postal, b.rg, b.comissao, b.usuario_cadastro, b.data_alteracao, b.optante_simples, b.banco_2, b.agencia_2, b.digito_agencia_2, b.conta_2, b.digito_conta_2, b.nome_titular_conta_2,
       (select min(c.atividade) from sist_correntista_atividade c where c.correntista = a.codigo) atividade
  from cpag_fornecedor a, sist_correntista b
 where a.codigo = b.codigo
/

-- The password a new user gets: its text encoded as ClasseBelvebex.CriptaSenha encodes ("E"):
-- each character's code times the length, in four digits.
create or replace function f_senha_user(p_texto varchar2, p_tipo varchar2) return varchar2 as
  r varchar2(4000) := '';
  i int := 1;
begin
  if p_tipo <> 'E' or p_texto is null then
    return null;
  end if;
  while i <= char_length(p_texto) loop
    r := r || lpad(ascii(substr(p_texto, i, 1)) * char_length(p_texto), 4, '0');
    i := i + 1;
  end loop;
  return r;
end;
/

-- A product (enge_produto) with the data of its master product; desc_produto is the product's own
-- description, else the master's.
create or replace view v_enge_produto_cadastro as
select a.*, nvl(a.descricao, b.descricao) desc_produto, b.portifolio, b.controla_estoque, b.vende_unitario, b.linha, b.formato, b.estoque_minimo, b.estoque_maximo, b.grupo, b.sub_grupo, b.pei, b.m3, b.classif_fiscal, b.colecao, b.unidade, b.tipo_produto, b.estoque, b.data_fabricacao, b.aplicacao, b.qtde_por_caixa, b.situacao_tributaria, b.nom_abreviado, b.marca, b.prazo_garantia, b.conta_custo, b.conta_ativo, b.unidade_uso, b.qtde_por_pallets, b.tolerancia_nota, b.fator_conversao, b.familia_produto, b.obs, b.codigo_fabricante_mestre, b.local_estoque, b.pilha, b.filial_pilha, b.codigo_nbm, b.limite_estoque_negativo, b.lote_minimo_compra, b.tipo_material, b.revisao, b.posicao, b.modelo, b.local_modelo, b.grau_dificuldade, b.m2, b.conjunto, b.dimensoes, b.litros, b.pecas, b.atualiza_custo_ficha, b.imagem, b.desenho, b.dureza, b.materia_prima, b.tipo_embalagem, b.embalagem_especial, b.genero_produto, b.extipi, b.fator, b.peso_estimado, b.peso_bruto_1, b.peso_bruto_2, b.peso_bruto_3, b.peso_usinado_1, b.peso_usinado_2, b.peso_usinado_3, b.polegada, b.espessura, b.comissao_embalamento, b.comissao_mesa, b.comissao_despenca, b.peso, b.cst_ipi, b.cfop_venda, b.cfop_compra, b.origem_situacao_tributaria, b.excecao_ibpt, b.lote_multiplo, b.processo, b.certificado_pcp, b.peso_realbolo_1, b.peso_realbolo_2, b.peso_realbolo_3, b.peso_realbrutoalim_1, b.peso_realbrutoalim_2, b.peso_realbrutoalim_3, b.certif_analise_quimica, b.certif_tratamento_termico, b.certif_particulas_magneticas, b.certif_outros, b.certif_dureza_em_hb, b.certif_balanceamento, b.certif_liquido_penetrante, b.certif_dimensional, b.certif_ultra_som, b.certif_ensaio_mecanico, b.tipo_processo, b.protecao, b.inci, b.controla_lote, b.kit, b.unidade_exp, b.fator_exp, b.cest, b.data_alteracao, b.figura, b.modelo_tipo, b.luva_exo_tipo, b.qtde_luva, b.caixa_macho_tipo, b.qtde_macho, b.indic_prop_estoque, b.cod_prop_estoque, b.codigo_barra_proprio, b.conta_custo_receita, b.sif, b.exige_ctacusto_entr_nota, b.origem_produto, b.codigo_licenciado, b.imagem imagem_mestre,
       a.codigo_barra_14 codigo_barra_14_produto,
       (select c.descricao from enge_produto_cor c where c.empresa = a.empresa and c.cor = a.cor) desc_cor
  from enge_produto a, enge_produto_mestre b
 where a.empresa = b.empresa
   and a.produto_mestre = b.codigo
/

-- The user's name, else the login.
create or replace function f_sist_nome_usuario(p_codigo number) return varchar2 as
  v varchar2(200);
begin
  select max(nvl(nome_usuario, login)) into v from sist_usuario where codigo = p_codigo;
  return v;
end;
/

-- Prospect companies with the names of their region and city and the date of the last contact.
create or replace view v_mark_empresas as
select a.empresa, a.codigo, a.nome_fantasia nome, a.pessoa_contato, a.fone telefone, a.ramo_atividade,
       a.representante, a.data_agenda, r.nome nome_regiao, c.descricao desc_cidade,
       a.situacao_concluido_motivo, a.obs,
       (select max(t.data_contato) from mark_empresas_atendimento t where t.empresa = a.empresa and t.codigo = a.codigo) data_contato
  from mark_empresas a
  left join coml_regiao r on r.regiao = a.regiao
  left join sist_cidade c on c.codigo = a.cidade
/

-- The product's sale price in a branch's price table (no table: the general one); 0 where it has none.
create or replace function f_cust_preco_venda(p_empresa number, p_filial number, p_produto varchar2, p_tabela number) return number as
  v_preco number(15,4);
begin
  select max(valor_liquido) into v_preco
    from cust_produto_venda
   where empresa = p_empresa and filial = p_filial and produto = p_produto and codigo_tabela = nvl(p_tabela, 0);
  return nvl(v_preco, 0);
end;
/

-- The title of a cost account.
create or replace function f_cust_retorna_plano_contas(p_empresa number, p_conta number) return varchar2 as
  v_titulo varchar2(100);
begin
  select max(titulo) into v_titulo from cust_plano_contas where empresa = p_empresa and codigo = p_conta;
  return v_titulo;
end;
/

-- An accounting code cut into its levels' digits (cont_niveis.tamanho) and joined by dots.
create or replace function f_cont_mascara_conta(p_conta varchar2, p_empresa number) return varchar2 as
  v_resto varchar2(100) := p_conta;
  v_conta varchar2(200);
begin
  for n in (select tamanho from cont_niveis where empresa = p_empresa order by nivel) loop
    exit when v_resto is null;
    v_conta := v_conta || case when v_conta is null then '' else '.' end || substr(v_resto, 1, n.tamanho);
    v_resto := substr(v_resto, n.tamanho + 1);
  end loop;
  return v_conta || v_resto;
end;
/

-- The name of a city.
create or replace function f_sist_retorna_cidade(p_cidade number) return varchar2 as
  v_nome varchar2(4000);
begin
  select max(descricao) into v_nome from sist_cidade where codigo = p_cidade;
  return v_nome;
end;
/

create table esto_estoque (
  empresa number(10) not null,
  filial number(10) not null,
  estoque number(10) not null,
  produto varchar2(100) not null,
  qtde number(15,4),
  ultima_compra date,
  ultima_venda date,
  preco_medio number(15,4),
  preco_venda number(15,4),
  preco_ult_compra number(15,4),
  saldo_anterior number(15,3),
  primary key (empresa, filial, estoque, produto)
)
/

create table cust_tabela_preco_produto (
  tabela number(10) not null,
  produto varchar2(100) not null,
  preco_venda number(15,4),
  primary key (tabela, produto)
)
/

create table crec_titulo (
  empresa number(10) not null,
  filial number(10) not null,
  titulo varchar2(100) not null,
  emissao date,
  vencto date,
  valor number(15,4),
  saldo number(15,4),
  cobranca number(10),
  nota_fiscal number(10),
  pedido number(10),
  cliente number(10),
  repres number(10),
  comissao number(15,4),
  data_baixa date,
  situacao number(10),
  data_cancto date,
  motivo_cancto varchar2(4000),
  login varchar2(100),
  obs varchar2(4000),
  banco number(10),
  data_custo date,
  moeda number(10),
  condicao_pagto number(10),
  conta_banco varchar2(100),
  id_sales varchar2(100),
  integrado_sales varchar2(100),
  figura_codigo_barras clob,
  lote_boleto varchar2(100),
  nosso_numero varchar2(100),
  nosso_numero_formatado varchar2(100),
  codigo_barras varchar2(100),
  barras_representacao varchar2(100),
  num_titulo_banco varchar2(100),
  carteira number(10),
  serie varchar2(3),
  af_cofins varchar2(100),
  af_csll varchar2(100),
  af_inss varchar2(100),
  af_irrf varchar2(100),
  af_iss varchar2(100),
  af_pis varchar2(100),
  area_funcional number(10),
  autorizacao varchar2(100),
  aviso varchar2(100),
  base_impostos number(15,2),
  bordero number(10),
  calcula_cofins varchar2(1),
  calcula_csll varchar2(1),
  calcula_ir varchar2(1),
  calcula_pis varchar2(1),
  ccontabil_cofins varchar2(100),
  ccontabil_csll varchar2(100),
  ccontabil_inss varchar2(100),
  ccontabil_irrf varchar2(100),
  ccontabil_iss varchar2(100),
  ccontabil_pis varchar2(100),
  ccusto_cofins varchar2(100),
  ccusto_csll varchar2(100),
  ccusto_inss varchar2(100),
  ccusto_irrf varchar2(100),
  ccusto_iss varchar2(100),
  ccusto_pis varchar2(100),
  conta_contabil varchar2(100),
  credito_cofins number(15,2),
  credito_csll number(15,2),
  credito_icms number(15,2),
  credito_ipi number(15,2),
  credito_irrf number(15,2),
  credito_iss number(15,2),
  credito_pis number(15,2),
  data_acerto_comissao date,
  data_contabil date,
  data_sistema date,
  emissao_bordero date,
  escrita_fiscal varchar2(100),
  favorecido varchar2(100),
  filial_bordero number(10),
  filial_conta number(10),
  filial_lote number(10),
  imagem varchar2(100),
  login_alteracao number(10),
  lote_cancto number(10),
  lote_contabil number(10),
  nr_documento varchar2(100),
  ordem_compra number(10),
  pis_cofins_csll number(15,2),
  retem_iss varchar2(1),
  retencao_inss number(15,2),
  tipo_titulo number(5),
  titulo_padrao varchar2(100),
  total_nota number(15,2),
  valor_cartorio number(15,2),
  valor_cofins number(15,2),
  valor_csll number(15,2),
  valor_desconto number(15,2),
  valor_despesas number(15,2),
  valor_icms number(15,2),
  valor_irrf number(15,2),
  valor_iss number(15,2),
  valor_juros number(15,2),
  valor_multa number(15,2),
  valor_pis number(15,2),
  primary key (empresa, filial, titulo)
)
/

create table crec_titulo_pagto (
  empresa number(10),
  filial number(10),
  titulo varchar2(100),
  cliente number(10),
  data_baixa date,
  comissao_2 number(15,4),
  base_comissao number(15,4),
  data_sistema date,
  tipo_baixa varchar2(100),
  valor_titulo number(15,4),
  juros number(15,4),
  descontos number(15,4),
  despesas number(15,4),
  login varchar2(100),
  banco_cobranca number(10),
  data_comissao date,
  valor_moeda_no_pagto number(15,4),
  perc_comissao_externo_fat number(15,4),
  conta varchar2(100),
  data_contabil date,
  lote_controle number(10),
  titulo_comissao number(10),
  valor_pago number(15,4),
  valor_cartorio number(15,4),
  multa number(15,4),
  historico varchar2(400),
  filial_conta number(5),
  credito number(15,4),
  titulo_permuta varchar2(100),
  filial_lote number(5),
  lote_contabil number(10),
  lote_baixa number(10),
  repres number(10),
  cartorio number
)
/

create table coml_pedido_online (
  empresa number(10) not null,
  pedido number(10) not null,
  pedido_erp number(10),
  obs_financeiro varchar2(4000),
  situacao number(10),
  data_emissao date,
  origem varchar2(100),
  repres number(10),
  data_cadastro date,
  codigo_cliente number(10),
  razao_social varchar2(100),
  tipo_frete varchar2(100),
  condicao_pagto number(10),
  usuario number(10),
  obs varchar2(4000),
  pedido_cliente varchar2(100),
  prazo varchar2(100),
  tipo varchar2(100),
  numero_itens_online number(10),
  mesa number(10),
  idsales number(10),
  peso_bruto number(15,4),
  peso_liquido number(15,4),
  perc_desconto_total number(15,4),
  valor_desconto_total number(15,4),
  tabela_valores varchar2(100),
  previsao_entrega varchar2(100),
  data_integrado date,
  primary key (empresa, pedido)
)
/

create table coml_pedido_online_itens (
  empresa number(10),
  pedido number(10),
  produto varchar2(100),
  descricao_produto varchar2(100),
  nm_fantasia_produto varchar2(100),
  tamanho varchar2(100),
  cor_fundo varchar2(100),
  cor_impressao varchar2(100),
  modelo varchar2(100),
  qtde number(15,4),
  preco_unitario number(15,4),
  valor_item number(15,4),
  sequencia number(10),
  perc_desconto number(15,4),
  peso_bruto number(15,4),
  peso_liquido number(15,4),
  preco_venda number(15,4),
  obs varchar2(4000)
)
/

create table coml_nota (
  empresa number(10) not null,
  filial number(10) not null,
  nota_fiscal number(10) not null,
  pedido number(10),
  xml_protocolo_nfe clob,
  codigo_barras_nfe varchar2(100),
  protocolo_nfe varchar2(100),
  xml_nfe clob,
  nfe_autorizada varchar2(100),
  envio_email varchar2(100),
  xml_cancelamento clob,
  data_retorno_cancto_nfe date,
  nf_inutilizada_data varchar2(100),
  nf_inutilizada varchar2(100),
  impressa varchar2(100),
  modelo varchar2(100),
  nome_certificado_nfe varchar2(100),
  lote_recibo_id_dpec varchar2(100),
  lote_recibo_data_dpec varchar2(100),
  lote_numero_dpec varchar2(100),
  xml_dpec_assinado clob,
  xml_dpec clob,
  cupom_fiscal varchar2(100),
  placa varchar2(10),
  km number(10),
  serie varchar2(3) not null,
  emissao date,
  cliente number(10),
  repres number(10),
  nat_operacao varchar2(10),
  entrada_saida varchar2(1),
  situacao number(2),
  valor_nota number(15,2),
  valor_item_produto number(15,2),
  valor_frete number(15,2),
  valor_seguro number(15,2),
  peso_liquido number(15,3),
  peso_bruto number(15,3),
  obs varchar2(4000),
  tipo_consumidor number(1),
  lote_numero number(10),
  titulo_padrao varchar2(20),
  tipo_nota number(5),
  perc_comissao_2 number(7,2),
  tipo_sos number(5),
  pre_nota number(10),
  vendedor_externo number(10),
  sos number(5,2)
)
/

create table cpag_leitura_ofx (
  empresa number(5) not null,
  filial number(5) not null,
  id_arquivo varchar2(30) not null,
  id_lancamento varchar2(255),
  data date,
  valor number(15,2),
  debito_credito varchar2(20),
  operacao varchar2(20),
  ativo varchar2(1) default 'S',
  desc_despesa varchar2(255),
  conta varchar2(30),
  conciliado varchar2(1) default 'N'
)
/

create table coml_pedido_itens (
  empresa number(10) not null,
  filial number(10) not null,
  pedido number(10) not null,
  produto varchar2(20) not null,
  qtde number(15,4),
  preco_unitario number(15,4),
  valor_ipi number(15,2) default 0,
  valor_desconto number(15,2) default 0,
  valor_item number(15,2),
  saldo number(15,4),
  rentab_produto number(15,4),
  faturar varchar2(1),
  utiliza_estoque varchar2(1),
  valor_icms number(15,2),
  valor_iss number(15,2),
  perc_ipi number(15,4),
  perc_icms number(15,4),
  perc_iss number(15,4),
  perc_comissao number(15,4),
  perc_comissao_produto number(15,4),
  valor_origem number(15,4),
  qtde_cancelada number(15,4),
  tipo_saida number(5),
  perc_comissao_2 number(15,4),
  valor_cobrado number(15,4),
  usuario varchar2(100),
  faturar_troca varchar2(1),
  faturar_bonificacao varchar2(1),
  unidade_venda varchar2(6),
  marca_reserva varchar2(1),
  base_comissao number(15,4),
  movimentou_estoque varchar2(1),
  valor_custo number(15,4),
  perc_acrescimo number(15,4),
  valor_acrescimo number(15,2),
  valor_imposto_tribut number(15,2),
  qtde_entregue number(15,4),
  qtde_solicitada number(15,4),
  liberado varchar2(1),
  lote_estoque varchar2(20),
  lote_validade date,
  filial_estoque number(10),
  ordem_producao varchar2(20),
  valor_troca number(15,2)
)
/

create table coml_cupom_integra (
  empresa number(10) not null,
  filial number(10) not null,
  pedido varchar2(20) not null,
  financeiro varchar2(1),
  tipo_cupom varchar2(1)
)
/

create table coml_arquivo_ecf (
  codigo number(10) not null,
  sequencia number(5) not null,
  arquivo varchar2(100),
  data_geracao date,
  tipo_arquivo varchar2(3) not null,
  empresa number(10) not null,
  filial number(10) not null,
  pedido varchar2(20)
)
/

create table coml_cupom (
  empresa number(10) not null,
  filial number(10) not null,
  sequencia number(10) not null,
  cliente number(10),
  valor_pagar number(15,2),
  valor_pago number(15,2),
  troco number(15,2),
  nome_maquina varchar2(60),
  numero_serie_impressora varchar2(60),
  numero_cupom number(10),
  login number(10),
  situacao number(2),
  desconto number(15,2),
  acrescimo number(15,2),
  emissao date,
  pedido varchar2(20),
  apresentacao_cupom varchar2(1)
)
/

create table coml_cupom_itens (
  empresa number(10) not null,
  filial number(10) not null,
  sequencia_cupom number(10) not null,
  produto varchar2(20),
  desc_produto varchar2(200),
  codigo_barra varchar2(100),
  qtde number(15,4),
  valor_unitario number(15,4),
  valor_item number(15,2),
  desconto number(15,2),
  sequencia number(5),
  situacao number(2),
  valor_desconto number(15,2)
)
/

create table coml_cupom_forma_pagto (
  empresa number(10) not null,
  filial number(10) not null,
  sequencia_cupom number(10) not null,
  forma_pagto number(5),
  valor_pago number(15,2),
  sequencia number(5),
  vencimento date
)
/

create or replace view v_enge_produto as
select p.produto, p.empresa, p.descricao desc_produto, m.unidade, m.classif_fiscal, m.perc_ipi_venda,
       p.complemento complemento_derivacao, p.cor, p.data_inativo
  from enge_produto p, enge_produto_mestre m
 where m.empresa = p.empresa
   and m.codigo = p.produto_mestre
/

-- A payment of a receivable title, with its representative, else the title's.
create or replace view v_crec_titulo_pagto as
select p.empresa, p.filial, p.titulo, p.cliente, p.data_baixa, p.comissao_2, p.base_comissao,
       p.data_sistema, p.tipo_baixa, p.valor_titulo, p.juros, p.descontos, p.despesas, p.login,
       p.banco_cobranca, p.data_comissao, p.valor_moeda_no_pagto, p.perc_comissao_externo_fat,
       p.conta, p.data_contabil, p.lote_controle, p.titulo_comissao, p.valor_pago, p.valor_cartorio,
       p.multa, p.historico, p.filial_conta, p.credito, p.titulo_permuta, p.filial_lote,
       p.lote_contabil, p.lote_baixa, p.cartorio, nvl(p.repres, t.repres) repres
  from crec_titulo_pagto p, crec_titulo t
 where t.empresa = p.empresa and t.filial = p.filial and t.titulo = p.titulo
/

-- "City/UF" of a city.
create or replace function f_sist_retorna_cidade_estado(p_cidade number) return varchar2 as
  v varchar2(300);
begin
  select max(c.descricao || '/' || e.sigla) into v
    from sist_cidade c, sist_estado e
   where c.codigo = p_cidade and e.codigo = c.estado;
  return v;
end;
/

-- A number as text with a decimal point, whatever the session's decimal separator.
create or replace function f_sist_ponto(p_valor number) return varchar2 deterministic as
begin
  return replace(cast(p_valor as char), ',', '.');
end;
/

-- The invoice number of an order.
create or replace function f_coml_retorna_nf_pedido(p_pedido number) return varchar2 as
  v varchar2(20);
begin
  select max(nota_fiscal) into v from coml_nota where pedido = p_pedido;
  return v;
end;
/

create or replace function f_sist_nome_correntista(p_empresa number, p_codigo number) return varchar2 as
  v varchar2(100);
begin
  select max(nome) into v from sist_correntista where codigo = p_codigo;
  return v;
end;
/

-- The text with only its digits.
create or replace function f_sist_tira_char(p_texto varchar2) return varchar2 deterministic as
begin
  return regexp_replace(p_texto, '[^0-9]', '');
end;
/

-- Oracle's TO_NUMBER of a text or number.
create or replace function to_number(p_valor varchar2) return double deterministic as
begin
  return p_valor + 0;
end;
/

create table sist_solrotec (
  cnpj_contrato varchar2(20),
  chave varchar2(100)
)
/

create table sist_chat_contatos (
  contato varchar2(100) not null primary key,
  usuario_proxy varchar2(60),
  senha_proxy varchar2(60),
  ip_proxy varchar2(60),
  porta_proxy varchar2(10),
  apelido varchar2(60),
  local_destino number(10),
  status number(2),
  privacidade number(2),
  funcao varchar2(60),
  data_cadastro date,
  usuario_email varchar2(100),
  senha_email varchar2(100),
  smtp_email varchar2(100),
  ssl_email varchar2(1),
  porta_smtp varchar2(10)
)
/

create table sist_log_atualizacao (
  objeto varchar2(200),
  data date,
  ip varchar2(40),
  maquina varchar2(100)
)
/

create table if not exists basesolrotec.sist_licenca_clientes (
  codigo number(10) not null primary key,
  chave varchar2(100),
  atualizacao_apartir_de date,
  atualizacao_ate_dia date,
  o_que_atualiza number(2)
)
/

create table if not exists atualizacao.clientes_maquina (
  codigo_licenca number(10) not null,
  maquina varchar2(100) not null,
  usuario varchar2(60),
  versao_belvebex varchar2(30),
  versao_robozenthi varchar2(30),
  versao_nfe varchar2(30),
  ultima_atualizacao date,
  primary key (codigo_licenca, maquina)
)
/

create table sist_consulti (
  telefone_suporte varchar2(30),
  tipo_negocio number(3)
)
/

create table sist_consulti_modulos (
  modulo number(5) not null primary key,
  cnpj_contrato varchar2(20)
)
/

create table sist_modulos_05 (
  codigo number(5) not null primary key,
  descricao varchar2(60),
  sistema number(2)
)
/

create table sist_empresa_usuario (
  usuario number(10) not null,
  empresa number(5) not null,
  filial number(5) not null,
  primary key (usuario, empresa, filial)
)
/

create table sist_usuario_conveniada (
  usuario number(10) not null,
  conveniada number(10) not null,
  primary key (usuario, conveniada)
)
/

create table sist_favoritos (
  programa number(10) not null,
  usuario number(10) not null,
  primary key (programa, usuario)
)
/

create table sist_ultimos_acessos (
  programa number(10) not null,
  usuario number(10) not null,
  data_acesso date,
  primary key (programa, usuario)
)
/

create table sist_log_acesso (
  login varchar2(30),
  data date,
  ip varchar2(40),
  programa number(10),
  browser varchar2(30),
  empresa number(5),
  filial number(5)
)
/

create table sist_transacao (
  terminal varchar2(100),
  ip varchar2(40),
  programa number(10),
  valor varchar2(4000)
)
/

create table sist_agenda_fone (
  usuario number(10) not null,
  data date not null,
  hora_compromisso varchar2(5) not null,
  compromisso varchar2(2000),
  agendado_por number(10),
  data_cadastro date,
  primary key (usuario, data, hora_compromisso)
)
/

create table sist_feriado_calendario (
  codigo number(10) not null primary key,
  descricao varchar2(100),
  data date not null,
  tipo_feriado varchar2(1),
  cidade number(10)
)
/

create table sist_bloco_notas (
  codigo number(10) not null,
  usuario number(10) not null,
  titulo varchar2(100),
  data_cadastro date,
  bloco_nota clob,
  primary key (codigo, usuario)
)
/

create table sist_chat_local (
  local number(10) not null primary key,
  nome varchar2(60)
)
/

create table sist_chat_privacidade (
  codigo number(2) not null primary key,
  descricao varchar2(60)
)
/

create table sist_chat (
  usuario_envio varchar2(100) not null,
  usuario_receb varchar2(100) not null,
  mensagem varchar2(4000),
  data_hora_envio date
)
/

create table sist_chat_log (
  usuario_envio varchar2(100) not null,
  usuario_receb varchar2(100) not null,
  mensagem varchar2(4000),
  data_hora_envio date
)
/

create table sist_parametro_usuario (
  usuario number(10) not null,
  campo number(10) not null,
  valor varchar2(4000),
  primary key (usuario, campo)
)
/

create table fro_veiculo (
  empresa number(5) not null,
  filial number(5) not null,
  placa varchar2(10) not null,
  descricao varchar2(100),
  primary key (empresa, filial, placa)
)
/

create table fro_viagem (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(10) not null,
  data_cadastro date,
  login number(10),
  motorista number(10),
  placa varchar2(10),
  situacao number(3) default 0,
  valor_adiantamento number(15,2),
  data_retorno date,
  data_saida date,
  data_finalizada date,
  destino varchar2(200),
  total_frete number(15,2),
  primary key (empresa, filial, codigo)
)
/

create table fro_viagem_frete (
  empresa number(5) not null,
  filial number(5) not null,
  viagem number(10) not null,
  codigo number(10) not null,
  data_cadastro date,
  login number(10),
  data date,
  adiantamento number(15,2),
  obs varchar2(400),
  data_chegada date,
  conta_origem number(10),
  tipo_frete number(3),
  movto_conta number(10),
  titulo varchar2(100),
  empresa_titulo number(5),
  filial_titulo number(5),
  primary key (empresa, filial, viagem, codigo)
)
/

create table fro_viagem_despesas (
  empresa number(5) not null,
  filial number(5) not null,
  viagem number(10) not null,
  codigo number(10) not null,
  viagem_frete number(10),
  login number(10),
  data_cadastro date,
  emissao date,
  conta_custo number(10),
  valor number(15,2),
  obs varchar2(400),
  situacao number(3),
  titulo varchar2(100),
  primary key (empresa, filial, viagem, codigo)
)
/

create table fro_despesas_cadastro (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(10) not null,
  despesas number(10) not null,
  emissao date,
  fornecedor number(10),
  data_cadastro date,
  login number(10),
  situacao number(3),
  total number(15,2),
  vencimento date,
  primary key (empresa, filial, despesas, codigo)
)
/

create table fro_despesas_lancamentos (
  empresa number(5) not null,
  filial number(5) not null,
  despesas number(10) not null,
  codigo number(10) not null,
  qtde number(15,3),
  valor number(15,2),
  km_inicio number(12,1),
  km_fim number(12,1),
  km_media number(12,2),
  data_cadastro date,
  login number(10),
  obs varchar2(400),
  despesas_cadastro number(10),
  ctf number(1),
  primary key (empresa, filial, despesas, codigo)
)
/

create table fro_romaneio (
  viagem number(10) not null,
  codigo number(10) not null,
  romaneio number(10),
  primary key (viagem, codigo)
)
/

create table coml_romaneio (
  empresa number(5) not null,
  filial number(5) not null,
  romaneio number(10) not null,
  emissao date,
  data_embarque date,
  desc_volume varchar2(200),
  situacao number(3),
  primary key (empresa, filial, romaneio)
)
/

create table coml_romaneio_pedido (
  empresa number(5) not null,
  filial number(5) not null,
  romaneio number(10) not null,
  filial_pedido number(5) not null,
  pedido number(10) not null,
  primary key (empresa, filial, romaneio, filial_pedido, pedido)
)
/

-- A receiving list (romaneio de entrada) and the payable title (titulo_padrao) that closed it.
create table coml_romaneio_entrada (
  empresa number(5) not null,
  filial number(5) not null,
  romaneio number(10) not null,
  titulo_padrao varchar2(100),
  primary key (empresa, filial, romaneio)
)
/

create table cpag_movto_conta (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(20) not null,
  conta number(10),
  saldo_anterior number(15,2),
  valor number(15,2),
  emissao date,
  historico varchar2(400),
  tipo_movto number(3),
  realizado_banco varchar2(1),
  docto varchar2(20),
  conta_contabil number,
  titulo varchar2(100),
  conta_custo number(10),
  dep_um_dia date,
  data_contabil date,
  estorno varchar2(1),
  usuario_estorno number(10),
  filial_pedido number(5),
  pedido varchar2(100),
  nota_saida number(10),
  filial_chamada number(5),
  chamada number(10),
  tipo_baixa number(5),
  pdv_sequencial number(10),
  primary key (empresa, filial, codigo)
)
/

create table cpag_titulo (
  empresa number(5) not null,
  filial number(5) not null,
  titulo varchar2(100) not null,
  emissao date,
  vencto date,
  situacao number(3),
  cobranca number(10),
  total_nota number(15,2),
  saldo number(15,2),
  moeda number(5),
  valor number(15,2),
  titulo_padrao varchar2(100),
  tipo_titulo number(5),
  login number(10),
  fornecedor number(10),
  calcula_pis varchar2(1),
  calcula_cofins varchar2(1),
  calcula_csll varchar2(1),
  base_impostos number(15,2),
  calcula_ir varchar2(1),
  retem_iss varchar2(1),
  valor_irrf number(15,2),
  valor_pis number(15,2),
  valor_cofins number(15,2),
  valor_csll number(15,2),
  valor_iss number(15,2),
  credito_pis number(15,2),
  credito_cofins number(15,2),
  credito_csll number(15,2),
  credito_irrf number(15,2),
  credito_iss number(15,2),
  credito_ipi number(15,2),
  credito_icms number(15,2),
  retencao_inss number(15,2),
  valor_icms number(15,2),
  data_custo date,
  pis_cofins_csll number(15,2),
  valor_multa number(15,2),
  valor_juros number(15,2),
  valor_despesas number(15,2),
  valor_cartorio number(15,2),
  valor_desconto number(15,2),
  obs varchar2(400),
  data_cancto date,
  motivo_cancto varchar2(400),
  af_cofins varchar2(100),
  af_csll varchar2(100),
  af_inss varchar2(100),
  af_irrf varchar2(100),
  af_iss varchar2(100),
  af_pis varchar2(100),
  area_funcional number(10),
  autorizacao varchar2(100),
  aviso varchar2(100),
  banco number(10),
  bordero number(10),
  ccontabil_cofins varchar2(100),
  ccontabil_csll varchar2(100),
  ccontabil_inss varchar2(100),
  ccontabil_irrf varchar2(100),
  ccontabil_iss varchar2(100),
  ccontabil_pis varchar2(100),
  ccusto_cofins varchar2(100),
  ccusto_csll varchar2(100),
  ccusto_inss varchar2(100),
  ccusto_irrf varchar2(100),
  ccusto_iss varchar2(100),
  ccusto_pis varchar2(100),
  codigo_barras varchar2(100),
  condicao_pagto number(10),
  conta_banco number(10),
  conta_contabil varchar2(100),
  data_contabil date,
  data_sistema date,
  emissao_bordero date,
  escrita_fiscal varchar2(100),
  favorecido varchar2(100),
  filial_bordero number(10),
  filial_conta number(10),
  filial_lote number(10),
  imagem varchar2(100),
  login_alteracao number(10),
  lote_cancto number(10),
  lote_contabil number(10),
  nota_fiscal number(10),
  nr_documento varchar2(100),
  num_titulo_banco varchar2(100),
  ordem_compra number(10),
  serie varchar2(3),
  primary key (empresa, filial, titulo)
)
/

create table cpag_titulo_conta_custo (
  empresa number(5) not null,
  filial number(5) not null,
  titulo varchar2(100) not null,
  conta_custo number(10) not null,
  percentual number(7,2),
  titulo_padrao varchar2(100),
  login number(10),
  primary key (empresa, filial, titulo, conta_custo)
)
/

create table cpag_titulo_pagto (
  empresa number(5) not null,
  filial number(5) not null,
  titulo varchar2(100) not null,
  data_baixa date,
  data_sistema date,
  tipo_baixa number(3),
  valor_titulo number(15,2),
  valor_pago number(15,2),
  juros number(15,2),
  descontos number(15,2),
  despesas number(15,2),
  valor_pago_moeda_titulo number(15,2),
  login number(10),
  fornecedor number(10),
  multa number(15,2),
  conta number(10),
  filial_conta number(5),
  valor_cartorio number(15,2) default 0,
  historico varchar2(400),
  credito number(15,2),
  titulo_permuta varchar2(100),
  filial_lote number(5),
  lote_contabil number(10),
  lote_baixa number(10),
  cartorio number
)
/

create table sist_parametro (
  campo number(10) not null primary key,
  descricao varchar2(200),
  valor_padrao varchar2(4000)
)
/

create table coml_contrato_locacao (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(10) not null,
  cliente number(10),
  cliente_faturar number(10),
  unificar_contrato number(10),
  contrato_unificado varchar2(1),
  primary key (empresa, filial, codigo)
)
/

create table coml_contrato_locacao_itens (
  empresa number(5) not null,
  filial number(5) not null,
  contrato number(10) not null,
  sequencial number(10) not null,
  produto varchar2(20),
  setor varchar2(60),
  suporte varchar2(60),
  serie varchar2(60),
  cont_pt number(12),
  cont_color number(12),
  tipo_contrato number(3),
  situacao number(3),
  primary key (empresa, filial, contrato, sequencial)
)
/

create table coml_contrato_leitura_carga (
  codigo number(10) not null primary key,
  empresa number(5),
  filial number(5),
  referencia date,
  serie varchar2(60),
  suporte varchar2(60),
  sequencial number(10),
  contrato number(10),
  cliente number(10),
  cliente_faturar number(10),
  produto varchar2(20),
  data_carga date,
  data_importacao date,
  leitura_anterior_pt number(12),
  leitura_atual_pt number(12),
  contador_pt number(12),
  leitura_anterior_color number(12),
  leitura_atual_color number(12),
  contador_color number(12),
  faturado number(3),
  unificar_contrato number(10),
  contrato_unificado varchar2(1),
  setor varchar2(60),
  usuario number(10)
)
/

create table coml_contrato_leitura (
  codigo number(10) not null primary key,
  empresa number(5),
  filial number(5),
  contrato number(10),
  cliente number(10),
  produto varchar2(20),
  referencia date,
  data_leitura date,
  leitura_anterior_pt number(12),
  leitura_atual_pt number(12),
  contador_pt number(12),
  leitura_anterior_color number(12),
  leitura_atual_color number(12),
  contador_color number(12),
  faturado varchar2(1),
  sequencial number(10),
  suporte varchar2(60),
  desconto number(15,2),
  desconto_total number(15,2),
  cliente_faturar number(10),
  unificar_contrato number(10),
  contrato_unificado varchar2(1),
  acrescimo number(15,2),
  setor varchar2(60)
)
/

create table coml_nota_itens (
  empresa number(5) not null,
  filial number(5) not null,
  nota_fiscal number(10) not null,
  serie varchar2(3) not null,
  produto varchar2(20) not null,
  qtde number(15,3),
  preco_unitario number(15,4),
  valor_item number(15,2),
  unidade varchar2(6),
  cfop varchar2(10),
  base_icms number(15,2),
  perc_icms number(15,2),
  valor_icms number(15,2),
  base_ipi number(15,2),
  perc_ipi number(15,2),
  valor_ipi number(15,2),
  base_icms_sub number(15,2),
  perc_icms_sub number(15,2),
  valor_icms_sub number(15,2),
  descricao varchar2(200),
  valor_desconto number(15,2),
  valor_suframa number(15,2),
  valor_acrescimo number(15,2),
  peso_total_item number(15,3),
  cfop_seq number(5),
  lote_estoque varchar2(20)
)
/

create table coml_follow_up_situacao (
  codigo number(5) not null primary key,
  descricao varchar2(60)
)
/

create table coml_follow_up (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(10) not null,
  data date,
  cliente number(10),
  produto varchar2(20),
  informacao varchar2(2000),
  estimativa varchar2(20),
  proposta varchar2(20),
  pedido varchar2(20),
  op varchar2(20),
  situacao number(5),
  usuario number(10),
  valor number(15,2),
  primary key (empresa, filial, codigo)
)
/

create table enge_operador (
  codigo number(10) not null primary key,
  nome varchar2(60),
  habilitado varchar2(1),
  empresa number(5),
  filial number(5)
)
/

create table coml_chamada_tipo (
  codigo number(5) not null primary key,
  descricao varchar2(60)
)
/

create table coml_chamada (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(10) not null,
  cliente number(10),
  pedido varchar2(20),
  tipo number(5),
  tecnico number(10),
  situacao number(2),
  data_abertura date,
  data_encerramento date,
  valor_chamada number(15,2),
  primary key (empresa, filial, codigo)
)
/

create table coml_chamada_servico (
  empresa number(5) not null,
  filial number(5) not null,
  chamada number(10) not null,
  produto varchar2(20) not null,
  qtde number(15,3),
  valor_item number(15,2)
)
/

create table fro_conhecimento (
  empresa number(5) not null,
  filial number(5) not null,
  conhecimento number(10) not null,
  serie varchar2(3) not null,
  emissao date,
  tomador number(10),
  produto varchar2(20),
  chave_cte varchar2(44),
  status varchar2(1),
  situacao number(2),
  total_cte number(15,2),
  cidade_origem number(10),
  cidade_destino number(10),
  tipo_servico number(2),
  tipo_fretamento number(2),
  data_cancelamento date,
  primary key (empresa, filial, conhecimento, serie)
)
/

create table coml_contrato_art (
  empresa number(5) not null,
  filial number(5) not null,
  contrato number(10) not null,
  ano number(4) not null,
  numero_art varchar2(30),
  primary key (empresa, filial, contrato, ano)
)
/

create table enge_ordem_producao (
  empresa number(5) not null,
  filial number(5) not null,
  ordem number(10) not null,
  produto varchar2(20),
  qtde number(15,3),
  qtde_produzida number(15,3),
  situacao number(2),
  codigo number(10),
  data_inicio date,
  data_fechamento date,
  qtde_prevista number(15,3),
  ficha number(10),
  lote_producao varchar2(20),
  usuario_finalizacao number(10),
  data_cancelamento date,
  validade date,
  primary key (empresa, filial, ordem)
)
/

-- Called by each SQL update script at its end: notes the script as applied.
create or replace procedure p_sist_grava_atualizacao(p_objeto varchar2, p_data varchar2, p_ip varchar2, p_maquina varchar2) as
begin
  insert into sist_log_atualizacao (objeto, data, ip, maquina) values (lower(p_objeto), sysdate, p_ip, p_maquina);
end;
/

create database if not exists wts
/

create database if not exists atualizacao
/

create database if not exists basesolrotec
/

create user if not exists atualizacao@'%' identified by '<senha>'
/

create user if not exists atualizacao@'localhost' identified by '<senha>'
/

grant all on wts.* to atualizacao@'%'
/

grant all on wts.* to atualizacao@'localhost'
/

grant all on atualizacao.* to atualizacao@'%'
/

grant all on atualizacao.* to atualizacao@'localhost'
/

grant all on basesolrotec.* to atualizacao@'%'
/

grant all on basesolrotec.* to atualizacao@'localhost'
/

create or replace function wts.trunc(p_data datetime) return date deterministic as
begin
  return cast(p_data as date);
end;
/

create or replace view v_sist_agenda_compromisso as
select a.usuario, nvl(b.nome_usuario, b.login) nome_usuario, a.data, a.hora_compromisso,
       a.compromisso, a.agendado_por, nvl(c.nome_usuario, c.login) nome_agendado_por, a.data_cadastro
  from sist_agenda_fone a
  join sist_usuario b on b.codigo = a.usuario
  left join sist_usuario c on c.codigo = a.agendado_por
/

create or replace trigger tgi_sist_chat after insert on sist_chat for each row
begin
  insert into sist_chat_log (usuario_envio, usuario_receb, mensagem, data_hora_envio)
  values (:new.usuario_envio, :new.usuario_receb, :new.mensagem, :new.data_hora_envio);
end;
/

-- TRUNC of a date, which MariaDB lacks.
create or replace function trunc(p_data datetime) return datetime deterministic as
begin
  return cast(cast(p_data as date) as datetime);
end;
/

-- The login: refuses a user that does not exist, is inactive or gives another password (the
-- password is kept as f_senha_user encodes it); else returns who the user is, the company, the
-- installation's line of business and contract, and the user's chat contact.
create or replace procedure P_NEW_ACESSO(p_usuario varchar2, p_senha varchar2, p_erro out varchar2,
    p_mensagem out varchar2, p_nome_usuario out varchar2, p_codigo out number, p_empresa out number,
    p_filial out number, p_tipo_negocio out number, p_cnpj_contrato out varchar2,
    p_email_contato out varchar2, p_codigo_contato_chat out number,
    p_apelido_contato_chat out varchar2, p_permite_usar_sql out varchar2) as
  v_senha varchar2(200);
  v_ativo varchar2(1);
begin
  p_erro := 'N';
  p_mensagem := null;
  select max(codigo), max(senha), max(ativo) into p_codigo, v_senha, v_ativo
    from sist_usuario where lower(login) = lower(p_usuario);
  if p_codigo is null or nvl(v_ativo, 'N') <> 'S' or v_senha is null
     or v_senha <> f_senha_user(p_senha, 'E') then
    p_erro := 'S';
    p_mensagem := 'Usuário ou senha inválidos';
    p_codigo := 0;
    return;
  end if;
  select nvl(nome_usuario, login), nvl(empresa, 0), nvl(filial, 0), email, nvl(permite_usar_sql, 'N')
    into p_nome_usuario, p_empresa, p_filial, p_email_contato, p_permite_usar_sql
    from sist_usuario where codigo = p_codigo;
  select nvl(max(tipo_negocio), 0) into p_tipo_negocio from sist_consulti;
  select max(cnpj_contrato) into p_cnpj_contrato from sist_solrotec;
  select nvl(max(local_destino), 0), max(apelido) into p_codigo_contato_chat, p_apelido_contato_chat
    from sist_chat_contatos where contato = p_email_contato;
  update sist_usuario set usuario_conectado = 'S' where codigo = p_codigo;
end;
/

create or replace procedure p_grava_sist_agenda_fone(p_usuario number, p_data varchar2, p_hora varchar2,
    p_compromisso varchar2, p_agendado_por number) as
begin
  update sist_agenda_fone set compromisso = p_compromisso, agendado_por = p_agendado_por
   where usuario = p_usuario and data = to_date(p_data, 'DD/MM/YYYY') and hora_compromisso = p_hora;
  if sql%rowcount = 0 then
    insert into sist_agenda_fone (usuario, data, hora_compromisso, compromisso, agendado_por, data_cadastro)
    values (p_usuario, to_date(p_data, 'DD/MM/YYYY'), p_hora, p_compromisso, p_agendado_por, sysdate);
  end if;
end;
/

create or replace procedure p_exclui_sist_agenda_fone(p_usuario number, p_data varchar2, p_hora varchar2) as
begin
  delete from sist_agenda_fone
   where usuario = p_usuario and data = to_date(p_data, 'DD/MM/YYYY') and hora_compromisso = p_hora;
end;
/

-- p_controle 1 adds a note (its code comes back in p_codigo_out), 2 changes note p_codigo_in.
create or replace procedure P_GRAVA_SIST_BLOCO_NOTAS(p_controle number, p_codigo_in number, p_titulo varchar2,
    p_data_cadastro varchar2, p_bloco_notas clob, p_usuario number, p_codigo_out out number) as
begin
  if p_controle = 1 then
    select nvl(max(codigo), 0) + 1 into p_codigo_out from sist_bloco_notas where usuario = p_usuario;
    insert into sist_bloco_notas (codigo, usuario, titulo, data_cadastro, bloco_nota)
    values (p_codigo_out, p_usuario, p_titulo, sysdate, p_bloco_notas);
  else
    p_codigo_out := p_codigo_in;
    update sist_bloco_notas set titulo = p_titulo, bloco_nota = p_bloco_notas
     where codigo = p_codigo_in and usuario = p_usuario;
  end if;
end;
/

create or replace procedure P_EXCLUI_SIST_BLOCO_NOTAS(p_codigo_in number, p_usuario number) as
begin
  delete from sist_bloco_notas where codigo = p_codigo_in and usuario = p_usuario;
end;
/

-- The chat record of a contact, added when there is none yet.
create or replace procedure P_GRAVA_SIST_CHAT_CONTATOS(p_controle number, p_email varchar2, p_apelido varchar2,
    p_status number, p_privacidade number, p_funcao varchar2, p_local_destino number,
    p_usuario_email varchar2, p_senha_email varchar2, p_usuario_proxy varchar2, p_senha_proxy varchar2,
    p_ip_proxy varchar2, p_porta_proxy varchar2, p_smtp_email varchar2, p_ssl_email varchar2,
    p_porta_smtp varchar2) as
begin
  update sist_chat_contatos
     set apelido = p_apelido, status = p_status, privacidade = p_privacidade, funcao = p_funcao,
         local_destino = p_local_destino, usuario_email = p_usuario_email, senha_email = p_senha_email,
         usuario_proxy = p_usuario_proxy, senha_proxy = p_senha_proxy, ip_proxy = p_ip_proxy,
         porta_proxy = p_porta_proxy, smtp_email = p_smtp_email, ssl_email = p_ssl_email,
         porta_smtp = p_porta_smtp
   where contato = p_email;
  if sql%rowcount = 0 then
    insert into sist_chat_contatos (contato, apelido, status, privacidade, funcao, local_destino, data_cadastro,
        usuario_email, senha_email, usuario_proxy, senha_proxy, ip_proxy, porta_proxy, smtp_email,
        ssl_email, porta_smtp)
    values (p_email, p_apelido, p_status, p_privacidade, p_funcao, p_local_destino, sysdate,
        p_usuario_email, p_senha_email, p_usuario_proxy, p_senha_proxy, p_ip_proxy, p_porta_proxy,
        p_smtp_email, p_ssl_email, p_porta_smtp);
  end if;
end;
/

-- 003_02263 (fleet trips): trips and their advances, titles, return freight, expenses, fuel and
-- manifests, the vehicles, account movements and the payable titles the trips post; the user
-- parameters (111: may reopen trips) and TRUNC, which MariaDB lacks.

create or replace function trunc(p_data datetime) return datetime deterministic as
begin
  return cast(cast(p_data as date) as datetime);
end;
/

-- The value of a user's parameter, or the default given.
create or replace function f_sist_parametro_usuariodef(p_usuario number, p_campo number, p_default varchar2) return varchar2 as
  v_valor varchar2(4000);
begin
  select max(valor) into v_valor from sist_parametro_usuario where usuario = p_usuario and campo = p_campo;
  return nvl(v_valor, p_default);
end;
/

create table nfe_empresa (
  empresa number(5) not null,
  filial number(5) not null,
  nfe_tipo_ambiente number(1) default 2 not null,
  nfe_tipo_layout number(1) default 1 not null,
  nfe_sigla_ws varchar2(10),
  nfe_estado varchar2(2) not null,
  nfe_proxy varchar2(100),
  nfe_usuario_proxy varchar2(60),
  nfe_senha_proxy varchar2(60),
  nfe_licenca_biblioteca varchar2(200),
  nfe_licenca_nota_servico varchar2(200),
  serie_nf_servico varchar2(5),
  cnpj_empresa_prestadora varchar2(20),
  insc_municipal varchar2(20),
  nfe_ambiente_servicos number(1) default 2 not null,
  codigo_ibge_estado number(2) not null,
  codigo_ibge_empresa varchar2(7) not null,
  versao_licenca varchar2(10),
  versao_nfe varchar2(10),
  obs_email varchar2(4000),
  endereco varchar2(100),
  numero varchar2(10),
  complemento varchar2(60),
  bairro varchar2(60),
  desc_cidade varchar2(60),
  cep varchar2(9),
  fone varchar2(20),
  inscricao_estadual varchar2(20),
  iest varchar2(20),
  cnae varchar2(10),
  regime_apuracao varchar2(1),
  primary key (empresa, filial)
)
/

create table nfe_nota (
  empresa number(5) not null,
  filial number(5) not null,
  nota_fiscal number(10) not null,
  serie varchar2(5) not null,
  chave_nfe varchar2(44),
  nfe_autorizada varchar2(1) default 'N',
  situacao varchar2(1) default 'N',
  motivo_canc varchar2(255),
  entrada_saida number(1) default 1,
  emissao date not null,
  data_saida date,
  valor_nota number(15,2) default 0 not null,
  valor_icms_substituto number(15,2) default 0 not null,
  valor_icms_substituto_fcp number(15,2) default 0 not null,
  obs varchar2(4000),
  cod_obs varchar2(10),
  desc_cod_obs varchar2(255),
  endereco_ent varchar2(100),
  bairro_ent varchar2(60),
  codigo_ibge_cidade_ent varchar2(7),
  cep_ent varchar2(9),
  desc_cidade_ent varchar2(60),
  sigla_estado_entrega varchar2(2),
  cpf_cnpj_destinatario varchar2(14),
  nome_cli varchar2(100),
  fantasia_cli varchar2(60),
  endereco_cli varchar2(100),
  numero_cli varchar2(10),
  complemento_cli varchar2(60),
  bairro_cli varchar2(60),
  codigo_ibge_cliente varchar2(7),
  cidade_cli varchar2(60),
  uf_cli varchar2(2),
  cep_cli varchar2(9),
  codigo_pais varchar2(4) default '1058',
  nome_pais varchar2(60) default 'BRASIL',
  fone_cli varchar2(20),
  insc_estadual_cli varchar2(20),
  e_mail varchar2(100),
  rg_cliente varchar2(20),
  tipo_insc_estadual varchar2(1),
  primary key (empresa, filial, nota_fiscal, serie)
)
/



create table coml_pedido_itens_excluido (
  empresa number(5) not null,
  filial number(5) not null,
  pedido varchar2(20) not null,
  id_sales varchar2(100) not null
)
/

create table fisc_nat_operacao_contab (
  empresa number(10) not null,
  cfop number(5) not null,
  cfop_seq number(2) not null,
  conta_contabil number(10),
  primary key (empresa, cfop, cfop_seq)
)
/

create table fisc_nat_operacao_icms (
  empresa number(10) not null,
  filial number(10) not null,
  cfop number(5) not null,
  cfop_seq number(2) not null,
  operacao_icms number(2),
  situacao_tributaria varchar2(10),
  operacao_ipi number(2),
  cst_ipi varchar2(10),
  operacao_pis number(2),
  operacao_cofins number(2),
  cst_pis_cofins number(3),
  cst_sped_pis_cofins number(3),
  operacao_csll number(2),
  operacao_irrf number(2),
  operacao_iss number(2),
  primary key (empresa, filial, cfop, cfop_seq)
)
/

create table fisc_nat_operacao_conf (
  codigo number(5) not null primary key,
  descricao varchar2(200)
)
/

create table fisc_nat_operacao_conf_valor (
  empresa number(10) not null,
  filial number(10) not null,
  cfop number(5) not null,
  cfop_seq number(2) not null,
  codigo number(5) not null,
  valor varchar2(100),
  primary key (empresa, filial, cfop, cfop_seq, codigo)
)
/

create table nfe_compras (
  empresa number(5) not null,
  filial number(5) not null,
  chave varchar2(44) not null,
  cnpj varchar2(20),
  emitente varchar2(200),
  emissao varchar2(40),
  valor number(15,2),
  manifestacao varchar2(40),
  situacao varchar2(40),
  versao number(20),
  xml_disponivel varchar2(20),
  tipo varchar2(5),
  descartado varchar2(1) default 'N'
)
/

create table admm_aviso (
  empresa number(5) not null,
  filial number(5) not null,
  aviso number(10) not null,
  fornecedor number(10),
  chave_nfe varchar2(44),
  docto_entrada number(10),
  serie varchar2(3),
  data_entrada date,
  data_emissao date,
  situacao number(2),
  ordem_compra varchar2(20),
  tipo_nota number(5),
  nat_operacao varchar2(10),
  transportador number(10),
  valor_nota number(15,2),
  valor_frete number(15,2),
  data_cancto date,
  motivo_cancto varchar2(200),
  calcula_pis varchar2(1),
  calcula_cofins varchar2(1),
  calcula_csll varchar2(1),
  calcula_ir varchar2(1),
  calcula_piscofinscsll varchar2(1),
  valor_pis_cofins_csll number(15,2) default 0,
  primary key (empresa, filial, aviso)
)
/

create table admm_conhecto_frete (
  empresa number(5) not null,
  filial number(5) not null,
  sequencial number(10) not null,
  chave_cte varchar2(44),
  primary key (empresa, filial, sequencial)
)
/

create table coml_mdfe (
  empresa number(5) not null,
  filial number(5) not null,
  manifesto number(10) not null,
  serie varchar2(3) not null,
  emissao date,
  chave_mdfe varchar2(44),
  situacao number(2) default 0,
  recibo varchar2(100),
  xml_assinado longtext,
  mdfe_autorizada varchar2(1) default 'N',
  protocolo varchar2(4000),
  numero_protocolo varchar2(50),
  data_protocolo varchar2(50),
  xml_procmdfe longtext,
  codigo_barras_mdfe longblob,
  primary key (empresa, filial, manifesto, serie)
)
/

create table nfe_nota_item (
  empresa number(5) not null,
  filial number(5) not null,
  nota_fiscal number(10) not null,
  serie varchar2(5) not null,
  item number(5) not null,
  tipo_produto varchar2(1) default 'P',
  produto varchar2(20) not null,
  codigo_barra varchar2(20),
  descricao varchar2(120) not null,
  classif_fiscal varchar2(10),
  extipi varchar2(3),
  genero_produto_ncm number(2) default 0,
  cfop number(4) not null,
  retorno_cfop varchar2(1) default 'N',
  unidade varchar2(6) not null,
  qtde number(15,4) not null,
  preco_unitario number(15,4) not null,
  valor_item number(15,2) not null,
  valor_frete number(15,2) default 0,
  valor_seguro number(15,2) default 0,
  valor_desconto number(15,2) default 0,
  valor_outras_despesas number(15,2) default 0,
  lote_estoque varchar2(20),
  lote_validade date,
  lote_fabricacao date,
  situacao_tributaria varchar2(3) default '000',
  base_icms number(15,2) default 0,
  perc_reducao_base_icms number(5,2) default 0,
  perc_icms number(5,2) default 0,
  valor_icms number(15,2) default 0,
  base_icms_sub number(15,2) default 0,
  perc_icms_sub number(5,2) default 0,
  valor_icms_sub number(15,2) default 0,
  retem_st varchar2(1) default 'N',
  perc_icms_sn number(5,2) default 0,
  valor_icms_sn number(15,2) default 0,
  cod_st_pis varchar2(2) default '01',
  base_pis number(15,2) default 0,
  perc_pis number(5,2) default 0,
  valor_pis number(15,2) default 0,
  cod_st_cofins varchar2(2) default '01',
  base_cofins number(15,2) default 0,
  perc_cofins number(5,2) default 0,
  valor_cofins number(15,2) default 0,
  base_cofins_st number(15,2) default 0,
  perc_cofins_st number(5,2) default 0,
  valor_cofins_st number(15,2) default 0,
  cod_st_ipi varchar2(2) default '99',
  base_ipi number(15,2) default 0,
  perc_ipi number(5,2) default 0,
  valor_ipi number(15,2) default 0,
  perc_iss number(5,2) default 0,
  valor_iss number(15,2) default 0,
  base_calculo_ii number(15,2) default 0,
  despesa_aduaneira number(15,2) default 0,
  valor_ii number(15,2) default 0,
  valor_iof_ii number(15,2) default 0,
  primary key (empresa, filial, nota_fiscal, serie, item)
)
/

create table nfe_nota_di (
  empresa number(5) not null,
  filial number(5) not null,
  nota_fiscal number(10) not null,
  serie varchar2(5) not null,
  produto varchar2(20) not null,
  numero_di varchar2(10) not null,
  data_registro date not null,
  local_desembaraco varchar2(60),
  uf_desembaraco varchar2(2),
  data_desembaraco date not null,
  codigo_exportador varchar2(60),
  primary key (empresa, filial, nota_fiscal, serie, produto, numero_di)
)
/

create table nfe_nota_di_adicao (
  empresa number(5) not null,
  filial number(5) not null,
  nota_fiscal number(10) not null,
  serie varchar2(5) not null,
  produto varchar2(20) not null,
  numero_di varchar2(10) not null,
  numero_adicao number(3) not null,
  sequencia number(3) not null,
  codigo_fabricante varchar2(60),
  valor_desconto number(15,2) default 0,
  primary key (empresa, filial, nota_fiscal, serie, produto, numero_di, numero_adicao, sequencia)
)
/

create table nfe_nota_titulo (
  empresa number(5) not null,
  filial number(5) not null,
  nota_fiscal number(10) not null,
  serie varchar2(5) not null,
  titulo varchar2(20) not null,
  vencimento date not null,
  valor_titulo number(15,2) not null,
  primary key (empresa, filial, nota_fiscal, serie, titulo)
)
/

-- 043 sales integrations (FormSales): the order header and item procedures of pkgBELVEBEX, the
-- items deleted locally that the Sales service must delete too, the city lookup by name and UF.
-- pkgBELVEBEX here holds the schema's TAB_PROGRAMAS_CAMPOS too: fold its procedures into the one
-- package of db/schema.sql.

-- Columns the sales code reads or writes that the schema's tables lack.
alter table sist_empresa add column if not exists token_bling varchar2(200)
/

alter table coml_pedido add column if not exists valor_itens number(15,2)
/

alter table coml_pedido add column if not exists valor number(15,2)
/

alter table coml_pedido add column if not exists tipo_pedido number(5)
/

alter table coml_pedido add column if not exists valor_frete number(15,2)
/

alter table coml_pedido add column if not exists mesa_local varchar2(100)
/

alter table coml_pedido add column if not exists usuario number(10)
/

alter table coml_pedido_itens add column if not exists sequencia number(10)
/

alter table coml_pedido_itens add column if not exists descricao varchar2(200)
/

alter table coml_pedido_itens add column if not exists unidade varchar2(6)
/

alter table coml_pedido_itens add column if not exists perc_desconto number(15,4)
/

alter table coml_pedido_itens add column if not exists obs varchar2(4000)
/

alter table coml_pedido_itens add column if not exists impresso varchar2(1)
/

alter table coml_pedido_itens add column if not exists id_sales varchar2(100)
/

-- The city's code from its name and UF (accents and case aside); null where none matches.
create or replace function F_CIDADE_CONV(p_cidade varchar2, p_uf varchar2) return number as
  v_codigo number;
begin
  select min(c.codigo) into v_codigo
    from sist_cidade c, sist_estado e
   where e.codigo = c.estado
     and upper(e.sigla) = upper(p_uf)
     and upper(c.descricao) collate utf8mb4_general_ci = upper(p_cidade) collate utf8mb4_general_ci;
  return v_codigo;
end;
/



-- The title of an account of the company's chart of accounts.
create or replace function F_CONT_RETORNA_PLANO_CONTA(p_empresa number, p_conta number) return varchar2 as
  v_titulo varchar2(100);
begin
  select titulo into v_titulo from cont_plano_contas where empresa = p_empresa and codigo = p_conta;
  return v_titulo;
exception
  when no_data_found then
    return null;
end;
/

-- The value a branch gives parameter p_codigo of a CFOP, null when it gives none.
create or replace function F_FISC_CFOP_PARAMETRO(p_empresa number, p_filial number, p_cfop number, p_cfop_seq number, p_codigo number) return varchar2 as
  v_valor varchar2(100);
begin
  select valor into v_valor from fisc_nat_operacao_conf_valor
   where empresa = p_empresa and filial = p_filial and cfop = p_cfop and cfop_seq = p_cfop_seq and codigo = p_codigo;
  return v_valor;
exception
  when no_data_found then
    return null;
end;
/

create index nfe_compras_chave on nfe_compras (chave)
/

-- 11 digits as a CPF (000.000.000-00), 14 as a CNPJ (00.000.000/0000-00), anything else as given.
create or replace function f_sist_mascara_cpf_cnpj(p_documento varchar2) return varchar2 deterministic as
  d varchar2(20) := regexp_replace(p_documento, '[^0-9]', '');
begin
  if char_length(d) = 11 then
    return substr(d, 1, 3) || '.' || substr(d, 4, 3) || '.' || substr(d, 7, 3) || '-' || substr(d, 10, 2);
  elsif char_length(d) = 14 then
    return substr(d, 1, 2) || '.' || substr(d, 3, 3) || '.' || substr(d, 6, 3) || '/' || substr(d, 9, 4) || '-' || substr(d, 13, 2);
  end if;
  return p_documento;
end;
/

-- NF-e sender QuavoVex (048): the invoice columns it reads and writes on coml_nota, the NF-e view of
-- the invoice's items, import declarations and titles, and the package pkgNFE with every procedure
-- the NF-e programs call (020's NFE_SERVER and NFE, as 020 wrote them, with the columns 048 reads
-- added). Needs 020's nfe_empresa and nfe_nota.

alter table sist_empresa add column if not exists pasta_xml_nfe varchar2(200)
/

alter table sist_empresa add column if not exists modelo_nfe varchar2(2)
/

alter table sist_empresa add column if not exists nfe_certificado varchar2(200)
/

alter table sist_empresa add column if not exists versao_nfe varchar2(20)
/

alter table sist_empresa add column if not exists proximo_lote_servico varchar2(20)
/

alter table coml_nota add column if not exists serie varchar2(3),
  add column if not exists emissao date,
  add column if not exists cliente number(10),
  add column if not exists situacao number(2) default 0,
  add column if not exists valor_nota number(15,2),
  add column if not exists chave_nfe varchar2(44),
  add column if not exists xml_nfe longtext,
  add column if not exists xml_protocolo_nfe longtext,
  add column if not exists protocolo_nfe varchar2(100),
  add column if not exists codigo_barras_nfe longblob,
  add column if not exists nfe_autorizada varchar2(1),
  add column if not exists nfe_denegada varchar2(1),
  add column if not exists envio_email varchar2(100),
  add column if not exists xml_cancelamento longtext,
  add column if not exists impressa varchar2(1) default 'N',
  add column if not exists modelo varchar2(2),
  add column if not exists nome_certificado_nfe varchar2(200),
  add column if not exists lote_recibo_id varchar2(100),
  add column if not exists lote_recibo_id_dpec varchar2(100),
  add column if not exists lote_recibo_data_dpec varchar2(100),
  add column if not exists lote_numero_dpec number(10),
  add column if not exists xml_dpec longtext,
  add column if not exists xml_dpec_assinado longtext
/

-- What the NF-e prints of an invoice beyond 020's nfe_nota: operation, purpose, freight and carrier.
alter table nfe_nota add column if not exists desc_nat_operacao varchar2(100),
  add column if not exists indicacao_pagto number(1) default 0,
  add column if not exists finalidade_nfe number(1) default 1,
  add column if not exists complemento_ref_nf number(10) default 0,
  add column if not exists complemento_ref_serie varchar2(3),
  add column if not exists cfop_produto number(4) default 0,
  add column if not exists cfop_servico number(4) default 0,
  add column if not exists codigo_ibge_iss varchar2(7),
  add column if not exists cod_issqn number(6) default 0,
  add column if not exists frete varchar2(1) default '1',
  add column if not exists cpf_cnpj_transp varchar2(14),
  add column if not exists nome_transp varchar2(100),
  add column if not exists insc_estadual_transp varchar2(20),
  add column if not exists endereco_transp varchar2(100),
  add column if not exists cidade_transp varchar2(60),
  add column if not exists uf_transp varchar2(2),
  add column if not exists placa varchar2(10),
  add column if not exists qtde_especie number(10) default 0,
  add column if not exists especie varchar2(30),
  add column if not exists peso_liquido number(15,3) default 0,
  add column if not exists peso_bruto number(15,3) default 0,
  add column if not exists valor_ii number(15,2) default 0
/

create or replace package pkgNFE as
  procedure NFE_SERVER(p_empresa number, p_filial number);
  procedure NFE(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2);
  -- The notes of a series not yet authorised: first, last, the last one a lot of 50 may reach, and
  -- the next lot number.
  procedure nfe_intervalo_dpec(p_empresa number, p_filial number, p_serie varchar2);
  -- Lots sent whose notes are not all authorised.
  procedure nfe_verifica_lote(p_empresa number, p_filial number, p_serie varchar2);
  -- The notes of a range not yet authorised (p_lote 0), or those of a lot sent.
  procedure nfe_notas_intervalo_dpec(p_empresa number, p_filial number, p_nota_inicial number, p_nota_final number, p_serie varchar2, p_lote number);
  -- retorno -1 with the reason for a note that can't become an NF-e, 0 otherwise.
  procedure nfe_valida_nota(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2);
  procedure nfe_grava_chave(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2, p_chave_nfe varchar2);
  procedure NFE_ITENS_VENDA(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2);
  procedure nfe_di(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2, p_produto varchar2);
  procedure nfe_di_adicao(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2, p_produto varchar2, p_numero_di varchar2);
  procedure NFE_TITULOS(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2);
  -- The note a complementary or adjusting NF-e refers to.
  procedure nfe_complemetar(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2);
  procedure nfe_busca_lote(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2);
  -- The MDF-e sender's (045) manifests of a range not yet authorised (coml_mdfe of 045).
  procedure nfe_notas_intervalo_mdfe(p_empresa number, p_filial number, p_manifesto_inicial number, p_manifesto_final number, p_serie varchar2, p_lote number);
  -- The voided or cancelled note's state, the company's CNPJ, state IBGE code and model, the year.
  procedure nfe_cancto(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2);
  -- The XMLs of the notes of a period (company, branch and customer each null for all).
  procedure BACKUP_NFE(p_empresa number, p_filial number, p_cliente number, p_data_inicial date, p_data_final date);
end;
/

create or replace package body pkgNFE as
  procedure NFE_SERVER(p_empresa number, p_filial number) as
  begin
    select n.nfe_tipo_ambiente, n.nfe_tipo_layout, e.nfe_certificado, n.nfe_sigla_ws, n.nfe_estado,
           n.nfe_proxy, n.nfe_usuario_proxy, n.nfe_senha_proxy, n.nfe_licenca_biblioteca,
           n.nfe_licenca_nota_servico, n.serie_nf_servico, n.cnpj_empresa_prestadora, n.insc_municipal,
           n.nfe_ambiente_servicos, n.codigo_ibge_estado, n.codigo_ibge_empresa, n.versao_licenca,
           e.versao_nfe, n.obs_email
      from sist_empresa e
      join nfe_empresa n on n.empresa = e.empresa and n.filial = e.filial
     where e.empresa = p_empresa and e.filial = p_filial;
  end;

  procedure NFE(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2) as
  begin
    select t.chave_nfe, t.nfe_autorizada, t.situacao, t.motivo_canc, t.entrada_saida,
           n.nfe_tipo_ambiente, n.nfe_tipo_layout, e.nfe_certificado, n.nfe_sigla_ws, n.nfe_estado,
           n.nfe_proxy, n.nfe_usuario_proxy, n.nfe_senha_proxy, n.nfe_licenca_biblioteca,
           n.codigo_ibge_estado, n.obs_email, e.cnpj, e.razao_social nome_empresa, e.fantasia,
           n.endereco endereco_empresa, n.numero numero_empresa, n.complemento complemento_empresa,
           n.bairro bairro_empresa, n.codigo_ibge_empresa, n.desc_cidade desc_cidade_empresa,
           n.nfe_estado estado_empresa, n.cep cep_empresa, n.fone fone_empresa,
           n.inscricao_estadual ie_empresa, n.iest, n.insc_municipal insc_municipal_empresa, n.cnae,
           n.regime_apuracao, t.obs, t.cod_obs, t.desc_cod_obs, t.obs obssemcortes, t.endereco_ent,
           t.bairro_ent, t.codigo_ibge_cidade_ent, t.cep_ent, t.desc_cidade_ent, t.sigla_estado_entrega,
           t.valor_nota, t.emissao, nvl(t.data_saida, t.emissao) data_saida_nfe,
           date_format(t.emissao, '%Y-%m-%dT%H:%i:%s-03:00') emissao_310,
           date_format(nvl(t.data_saida, t.emissao), '%Y-%m-%dT%H:%i:%s-03:00') data_saida_nfe_310,
           t.cpf_cnpj_destinatario, t.nome_cli, t.fantasia_cli, t.endereco_cli, t.numero_cli,
           t.complemento_cli, t.bairro_cli, t.codigo_ibge_cliente, t.cidade_cli, t.uf_cli, t.cep_cli,
           t.codigo_pais, t.nome_pais, t.fone_cli, t.insc_estadual_cli, t.e_mail, t.rg_cliente,
           t.tipo_insc_estadual, t.valor_icms_substituto, t.valor_icms_substituto_fcp,
           c.lote_recibo_id recibo_nfe, c.xml_nfe, c.protocolo_nfe, c.xml_protocolo_nfe,
           t.desc_nat_operacao, t.indicacao_pagto "indicacaoPagto", t.finalidade_nfe, t.complemento_ref_nf,
           t.complemento_ref_serie, t.cfop_produto, t.cfop_servico, t.codigo_ibge_iss, t.cod_issqn,
           t.frete, t.cpf_cnpj_transp, t.nome_transp, t.insc_estadual_transp, t.endereco_transp,
           t.cidade_transp, t.uf_transp, t.placa, t.qtde_especie, t.especie, t.peso_liquido, t.peso_bruto,
           t.valor_ii
      from nfe_nota t
      join sist_empresa e on e.empresa = t.empresa and e.filial = t.filial
      join nfe_empresa n on n.empresa = t.empresa and n.filial = t.filial
      left join coml_nota c on c.empresa = t.empresa and c.filial = t.filial and c.nota_fiscal = t.nota_fiscal and c.serie = t.serie
     where t.empresa = p_empresa and t.filial = p_filial
       and t.nota_fiscal = p_nota_fiscal and t.serie = p_serie;
  end;

  procedure nfe_intervalo_dpec(p_empresa number, p_filial number, p_serie varchar2) as
  begin
    select min(c.nota_fiscal) nota_min, max(c.nota_fiscal) nota_max, min(c.nota_fiscal) + 49 nota_media,
           (select nvl(max(l.lote_numero_dpec), 0) + 1 from coml_nota l where l.empresa = p_empresa and l.filial = p_filial) lote
      from coml_nota c
     where c.empresa = p_empresa and c.filial = p_filial and c.serie = p_serie
       and nvl(c.nfe_autorizada, 'N') = 'N' and c.lote_numero_dpec is null and nvl(c.situacao, 0) = 0;
  end;

  procedure nfe_verifica_lote(p_empresa number, p_filial number, p_serie varchar2) as
  begin
    select distinct c.lote_numero_dpec lote_numero
      from coml_nota c
     where c.empresa = p_empresa and c.filial = p_filial and c.serie = p_serie
       and c.lote_numero_dpec is not null and nvl(c.nfe_autorizada, 'N') = 'N'
     order by 1;
  end;

  procedure nfe_notas_intervalo_dpec(p_empresa number, p_filial number, p_nota_inicial number, p_nota_final number, p_serie varchar2, p_lote number) as
  begin
    select c.nota_fiscal, c.serie, c.cliente, c.emissao, c.chave_nfe
      from coml_nota c
     where c.empresa = p_empresa and c.filial = p_filial and c.serie = p_serie
       and ((p_lote = 0 and c.nota_fiscal between p_nota_inicial and p_nota_final
             and nvl(c.nfe_autorizada, 'N') = 'N' and nvl(c.situacao, 0) = 0)
         or (p_lote <> 0 and c.lote_numero_dpec = p_lote and nvl(c.nfe_autorizada, 'N') = 'N'))
     order by c.nota_fiscal;
  end;

  procedure nfe_valida_nota(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2) as
    v_notas number;
    v_itens number;
    v_destinatarios number;
  begin
    select count(*), count(t.cpf_cnpj_destinatario) into v_notas, v_destinatarios from nfe_nota t
     where t.empresa = p_empresa and t.filial = p_filial and t.nota_fiscal = p_nota_fiscal and t.serie = p_serie;
    select count(*) into v_itens from nfe_nota_item i
     where i.empresa = p_empresa and i.filial = p_filial and i.nota_fiscal = p_nota_fiscal and i.serie = p_serie;
    select case when v_notas = 0 or v_itens = 0 or v_destinatarios = 0 then -1 else 0 end retorno,
           case when v_notas = 0 then 'Nota fiscal sem os dados da NF-e' when v_itens = 0 then 'Nota fiscal sem itens'
                when v_destinatarios = 0 then 'Destinatário sem CPF/CNPJ' else 'Nota válida' end mensagem from dual;
  end;

  procedure nfe_grava_chave(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2, p_chave_nfe varchar2) as
    v_gravadas number;
  begin
    update coml_nota set chave_nfe = p_chave_nfe
     where empresa = p_empresa and filial = p_filial and nota_fiscal = p_nota_fiscal and serie = p_serie;
    v_gravadas := row_count();
    update nfe_nota set chave_nfe = p_chave_nfe
     where empresa = p_empresa and filial = p_filial and nota_fiscal = p_nota_fiscal and serie = p_serie;
    select case when v_gravadas = 0 then -1 else 0 end retorno,
           case when v_gravadas = 0 then 'Nota fiscal não encontrada' else 'Chave gravada' end mensagem from dual;
  end;

  procedure NFE_ITENS_VENDA(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2) as
  begin
    select i.*, cast(i.qtde as char) qtde_2, cast(i.preco_unitario as char) preco_unitario_2
      from nfe_nota_item i
     where i.empresa = p_empresa and i.filial = p_filial and i.nota_fiscal = p_nota_fiscal and i.serie = p_serie
     order by i.item;
  end;

  procedure nfe_di(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2, p_produto varchar2) as
  begin
    select d.* from nfe_nota_di d
     where d.empresa = p_empresa and d.filial = p_filial and d.nota_fiscal = p_nota_fiscal and d.serie = p_serie and d.produto = p_produto;
  end;

  procedure nfe_di_adicao(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2, p_produto varchar2, p_numero_di varchar2) as
  begin
    select a.* from nfe_nota_di_adicao a
     where a.empresa = p_empresa and a.filial = p_filial and a.nota_fiscal = p_nota_fiscal and a.serie = p_serie
       and a.produto = p_produto and a.numero_di = p_numero_di
     order by a.numero_adicao, a.sequencia;
  end;

  procedure NFE_TITULOS(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2) as
  begin
    select t.titulo, t.vencimento, t.valor_titulo from nfe_nota_titulo t
     where t.empresa = p_empresa and t.filial = p_filial and t.nota_fiscal = p_nota_fiscal and t.serie = p_serie
     order by t.vencimento;
  end;

  procedure nfe_complemetar(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2) as
  begin
    select date_format(t.emissao, '%y%m') emissao, e.cnpj cpf_cnpj, nvl(c.modelo, '55') modelo, t.chave_nfe
      from nfe_nota t
      join sist_empresa e on e.empresa = t.empresa and e.filial = t.filial
      left join coml_nota c on c.empresa = t.empresa and c.filial = t.filial and c.nota_fiscal = t.nota_fiscal and c.serie = t.serie
     where t.empresa = p_empresa and t.filial = p_filial and t.nota_fiscal = p_nota_fiscal and t.serie = p_serie;
  end;

  procedure nfe_busca_lote(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2) as
  begin
    select c.xml_protocolo_nfe, nvl(c.lote_recibo_id, c.lote_recibo_id_dpec) lote_recibo_id, c.chave_nfe
      from coml_nota c
     where c.empresa = p_empresa and c.filial = p_filial and c.nota_fiscal = p_nota_fiscal and c.serie = p_serie;
  end;

  procedure nfe_notas_intervalo_mdfe(p_empresa number, p_filial number, p_manifesto_inicial number, p_manifesto_final number, p_serie varchar2, p_lote number) as
  begin
    select m.manifesto, m.serie, m.emissao, m.chave_mdfe
      from coml_mdfe m
     where m.empresa = p_empresa and m.filial = p_filial and m.serie = p_serie
       and m.manifesto between p_manifesto_inicial and p_manifesto_final
       and nvl(m.mdfe_autorizada, 'N') = 'N' and m.situacao = 0
     order by m.manifesto;
  end;

  procedure nfe_cancto(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2) as
  begin
    select c.nota_fiscal, c.chave_nfe, c.nfe_autorizada, c.nfe_denegada, c.situacao, c.protocolo_nfe protocolo,
           t.motivo_canc, to_char(c.emissao, 'YY') ano_canc, e.cnpj, n.codigo_ibge_estado codigo_ibge, e.modelo_nfe
      from coml_nota c
      join sist_empresa e on e.empresa = c.empresa and e.filial = c.filial
      join nfe_empresa n on n.empresa = c.empresa and n.filial = c.filial
      left join nfe_nota t on t.empresa = c.empresa and t.filial = c.filial and t.nota_fiscal = c.nota_fiscal and t.serie = c.serie
     where c.empresa = p_empresa and c.filial = p_filial and c.nota_fiscal = p_nota_fiscal and c.serie = p_serie;
  end;

  procedure BACKUP_NFE(p_empresa number, p_filial number, p_cliente number, p_data_inicial date, p_data_final date) as
  begin
    select c.empresa, c.filial, c.situacao, c.nota_fiscal, c.serie, c.xml_protocolo_nfe, c.xml_cancelamento, c.xml_nfe
      from coml_nota c
     where (p_empresa is null or c.empresa = p_empresa) and (p_filial is null or c.filial = p_filial)
       and (p_cliente is null or c.cliente = p_cliente)
       and date(c.emissao) between p_data_inicial and p_data_final
       and (length(c.xml_protocolo_nfe) > 0 or length(c.xml_nfe) > 0)
     order by c.empresa, c.filial, c.nota_fiscal;
  end;
end;
/

create table admm_aviso_itens (
  empresa number(5) not null,
  filial number(5) not null,
  aviso number(10) not null,
  item number(5) not null,
  produto varchar2(20),
  qtde number(15,3),
  unidade_compra varchar2(10),
  preco_unitario number(15,4),
  valor_total number(15,2),
  valor_icms number(15,2),
  valor_ipi number(15,2),
  valor_icms_sub number(15,2),
  valor_frete number(15,2),
  cfop varchar2(10),
  primary key (empresa, filial, aviso, item)
)
/

create table fisc_nota_tipo (
  codigo number(5) not null primary key,
  descricao varchar2(60),
  considerar varchar2(1),
  nome varchar2(60)
)
/

create table sist_grupo_empresa (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(5) not null,
  descricao varchar2(60),
  primary key (empresa, filial, codigo)
)
/

create table sist_grupo_empresa_item (
  grupo_empresa number(5) not null,
  empresa1 number(5) not null,
  filial1 number(5) not null,
  empresa number(5) not null,
  filial number(5) not null
)
/

create table coml_pedido_lote (
  empresa number(10) not null,
  filial number(10) not null,
  produto varchar2(20) not null,
  lote varchar2(20),
  pedido number(10) not null,
  data_fabricacao date
)
/

create table esto_entrada_saida (
  empresa number(10) not null,
  filial number(10) not null,
  seq_entrada_saida number(10) not null,
  produto varchar2(20) not null,
  estoque number(10),
  pilha number(7),
  operacao number(10),
  tipo_movto varchar2(1),
  data date,
  data_sistema date,
  qtde number(15,4),
  saldo_anterior number(15,4),
  qtde_entrada number(15,4) default 0,
  valor_entrada number(15,2) default 0,
  qtde_saida number(15,4) default 0,
  valor_saida number(15,2) default 0,
  qtde_saldo number(15,4),
  valor_saldo number(15,2),
  valor_adicional number(15,2) default 0,
  documento varchar2(20),
  login number(10),
  ip varchar2(50),
  terminal varchar2(50),
  pedido number(10),
  obs varchar2(1000),
  conta_custo number(10),
  aviso number(10),
  nota_fiscal number(10),
  local_consumo number(10),
  seq_movto number(10),
  requisicao number(10),
  perc_icms number(7,2),
  valor_do_icms number(15,2),
  perc_ipi number(7,2),
  valor_ipi number(15,2),
  lote_contabil number(10),
  filial_lote number(10),
  lote_fabricacao varchar2(20),
  fabricacao date,
  validade_fabricacao date,
  fornecedor number(10),
  primary key (empresa, filial, seq_entrada_saida)
)
/

create table esto_lote (
  empresa number(10) not null,
  filial number(10) not null,
  produto varchar2(20) not null,
  lote varchar2(20) not null,
  qtde number(15,4),
  qtde_produzida number(15,4),
  fabricacao date,
  validade date,
  fornecedor number(10),
  comprimento number(15,4),
  largura number(15,4),
  espessura number(15,4),
  primary key (empresa, filial, produto, lote)
)
/

create table esto_produto_pilha (
  empresa number(10) not null,
  filial number(10) not null,
  produto varchar2(20) not null,
  pilha number(7) not null,
  qtde number(15,4),
  primary key (empresa, filial, produto, pilha)
)
/

create table admm_ordem_compra_itens (
  empresa number(10) not null,
  filial number(10) not null,
  ordem_compra number(10) not null,
  produto varchar2(20) not null,
  qtde number(15,4),
  qtde_recebida number(15,4) default 0,
  primary key (empresa, filial, ordem_compra, produto)
)
/

create table enge_ficha_padrao (
  empresa number(10) not null,
  produto varchar2(20) not null,
  qtde_em_pecas number(15,4),
  primary key (empresa, produto)
)
/

create table enge_ficha_padrao_mat (
  empresa number(10) not null,
  produto varchar2(20) not null,
  sequencia number(5) not null,
  material varchar2(20) not null,
  qtde number(15,6),
  primary key (empresa, produto, sequencia)
)
/

create table enge_ordem_producao_mp (
  empresa number(10) not null,
  filial number(10) not null,
  ordem_producao number(10) not null,
  sequencia number(5) not null,
  materia_prima varchar2(20),
  qtde_necessaria number(15,4),
  qtde_consumida number(15,4),
  valor_custo number(15,4),
  fornecedor number(10),
  lote_fornecedor varchar2(20),
  validade_lote date,
  primary key (empresa, filial, ordem_producao, sequencia)
)
/

create table fisc_entrada_saida (
  empresa number(10) not null,
  filial number(10) not null,
  lancto number(10) not null,
  tipo_operacao varchar2(1),
  documento number(10),
  serie varchar2(3),
  modelo varchar2(2),
  especie varchar2(10),
  chave_nfe varchar2(44),
  nfe_denegada varchar2(1),
  data_docto date,
  data_movto date,
  emissao_propria varchar2(1),
  nf_complementar varchar2(1),
  situacao number(2) default 0,
  emitente number(10),
  destinatario number(10),
  frete varchar2(3),
  nat_operacao varchar2(10),
  nat_operacao_seq number(5),
  cfop_servico varchar2(10),
  cfop_servicoseq number(5),
  valor_contabil number(15,2) default 0,
  valor_mercadoria number(15,2) default 0,
  valor_seguro number(15,2) default 0,
  valor_desconto number(15,2) default 0,
  valor_frete number(15,2) default 0,
  valor_outras_despesas number(15,2) default 0,
  base_icms number(15,2) default 0,
  aliquota_icms number(7,2) default 0,
  valor_icms number(15,2) default 0,
  credito_icms number(15,2) default 0,
  base_icms_subst number(15,2) default 0,
  valor_icms_subst number(15,2) default 0,
  base_ipi number(15,2) default 0,
  aliquota_ipi number(7,2) default 0,
  valor_ipi number(15,2) default 0,
  credito_ipi number(15,2) default 0,
  isentas_ipi number(15,2) default 0,
  outras_ipi number(15,2) default 0,
  base_pis number(15,2) default 0,
  retencao_pis number(15,2) default 0,
  base_cofins number(15,2) default 0,
  retencao_cofins number(15,2) default 0,
  retencao_csll number(15,2) default 0,
  retencao_irrf number(15,2) default 0,
  retencao_irpj number(15,2) default 0,
  credito_irpj number(15,2) default 0,
  base_iss number(15,2) default 0,
  retencao_iss number(15,2) default 0,
  credito_iss number(15,2) default 0,
  iss_devido number(15,2) default 0,
  retencao_inss number(15,2) default 0,
  credito_inss number(15,2) default 0,
  observacao varchar2(1000),
  lote_contabil number(10),
  primary key (empresa, filial, lancto)
)
/

create table fisc_entrada_saida_produto (
  empresa number(10) not null,
  filial number(10) not null,
  lancto number(10) not null,
  produto varchar2(20) not null,
  conta_custo number(10),
  valor_contabil number(15,2) default 0,
  base_icms number(15,2) default 0,
  valor_icms number(15,2) default 0,
  base_ipi number(15,2) default 0,
  valor_ipi number(15,2) default 0,
  primary key (empresa, filial, lancto, produto)
)
/

create table fisc_compl_ipi (
  empresa number(10) not null,
  filial number(10) not null,
  mes_ano date not null,
  outros_debitos_1_dec number(15,2) default 0,
  outros_debitos_2_dec number(15,2) default 0,
  outros_debitos_3_dec number(15,2) default 0,
  estorno_creditos_1_dec number(15,2) default 0,
  estorno_creditos_2_dec number(15,2) default 0,
  estorno_creditos_3_dec number(15,2) default 0,
  outros_creditos_1_dec number(15,2) default 0,
  outros_creditos_2_dec number(15,2) default 0,
  outros_creditos_3_dec number(15,2) default 0,
  estorno_debitos_1_dec number(15,2) default 0,
  estorno_debitos_2_dec number(15,2) default 0,
  estorno_debitos_3_dec number(15,2) default 0,
  deducoes_1_dec number(15,2) default 0,
  deducoes_2_dec number(15,2) default 0,
  deducoes_3_dec number(15,2) default 0,
  credito_presumido_1_dec number(15,2) default 0,
  credito_presumido_2_dec number(15,2) default 0,
  credito_presumido_3_dec number(15,2) default 0,
  credito_extemp_1_dec number(15,2) default 0,
  credito_extemp_2_dec number(15,2) default 0,
  credito_extemp_3_dec number(15,2) default 0,
  credito_ressarc_1_dec number(15,2) default 0,
  credito_ressarc_2_dec number(15,2) default 0,
  credito_ressarc_3_dec number(15,2) default 0,
  primary key (empresa, filial, mes_ano)
)
/

create table mark_ajuste_pontos_fidelidade (
  empresa number(10) not null,
  codigo number(15) not null,
  cliente number(10),
  data date,
  historico varchar2(500),
  pontos number,
  tipo number(1),
  login number(10),
  primary key (empresa, codigo)
)
/

-- The stock ledger with the names of its operation and stock.
create or replace view v_esto_movto_completo as
select a.*, o.nome desc_operacao, t.nome desc_nome_estoque
  from esto_entrada_saida a
  left join esto_operacao o on o.codigo = a.operacao
  left join esto_tipo t on t.estoque = a.estoque
/

-- What a product holds in a company: in one branch (-1 every branch) and one stock (-1 every
-- stock).
create or replace function f_esto_qtde(p_empresa number, p_filial number, p_estoque number, p_produto varchar2) return number as
  v number;
begin
  select nvl(sum(qtde), 0) into v from esto_estoque
   where empresa = p_empresa and (p_filial = -1 or filial = p_filial)
     and (p_estoque = -1 or estoque = p_estoque) and produto = p_produto;
  return v;
end;
/

-- The quantity and the value a product held in a branch at the end of a day ('DD/MM/YYYY'), from
-- the ledger.
create or replace function f_esto_qtde_anterior(p_empresa number, p_filial number, p_produto varchar2, p_data varchar2) return number as
  v number;
begin
  select nvl(sum(qtde_entrada - qtde_saida), 0) into v from esto_entrada_saida
   where empresa = p_empresa and filial = p_filial and produto = p_produto
     and data < to_date(p_data, 'DD/MM/YYYY') + interval 1 day;
  return v;
end;
/

create or replace function f_esto_saldo_anterior_valor(p_empresa number, p_filial number, p_produto varchar2, p_data varchar2) return number as
  v number;
begin
  select nvl(sum(valor_entrada - valor_saida), 0) into v from esto_entrada_saida
   where empresa = p_empresa and filial = p_filial and produto = p_produto
     and data < to_date(p_data, 'DD/MM/YYYY') + interval 1 day;
  return v;
end;
/

-- A product's average purchase cost in a branch (null: every branch) up to a date (null: today):
-- the value of its entries over their quantity; with the additional costs (freight, ...) where
-- p_adicional is 'S'.
create or replace function f_cust_custo_medio_compra_data(p_empresa number, p_filial number, p_produto varchar2, p_data date, p_adicional varchar2) return number as
  v number;
begin
  select round(sum(valor_entrada + decode(p_adicional, 'S', nvl(valor_adicional, 0), 0)) * power(nullif(sum(qtde_entrada), 0), -1), 4)
    into v from esto_entrada_saida
   where empresa = p_empresa and (p_filial is null or filial = p_filial) and produto = p_produto
     and tipo_movto = 'E' and (p_data is null or data <= p_data);
  return nvl(v, 0);
end;
/

create or replace function f_cust_custo_medio_produto(p_empresa number, p_filial number, p_produto varchar2) return number as
begin
  return f_cust_custo_medio_compra_data(p_empresa, p_filial, p_produto, null, 'N');
end;
/

-- The unit cost on a product's stock card in a branch: the value over the quantity of its balance.
create or replace function f_cust_valor_custo_cardex(p_empresa number, p_filial number, p_produto varchar2) return number as
  v number;
begin
  select round(sum(valor_entrada - valor_saida) * power(nullif(sum(qtde_entrada - qtde_saida), 0), -1), 4) into v
    from esto_entrada_saida where empresa = p_empresa and filial = p_filial and produto = p_produto;
  return nvl(v, 0);
end;
/

-- What the open purchase orders of a branch still have to deliver of a product.
create or replace function f_admm_compras_saldo(p_empresa number, p_filial number, p_produto varchar2) return number as
  v number;
begin
  select nvl(sum(qtde - nvl(qtde_recebida, 0)), 0) into v from admm_ordem_compra_itens
   where empresa = p_empresa and (p_filial is null or filial = p_filial) and produto = p_produto;
  return v;
end;
/

-- 'S' where the product has a printing-plate (stamp) sheet.
create or replace function f_possui_ficha_carimbo(p_empresa number, p_produto varchar2) return varchar2 as
  v number;
begin
  select count(*) into v from enge_cliche_op_produto where empresa = p_empresa and produto = p_produto;
  return case when v > 0 then 'S' else 'N' end;
end;
/

create or replace function f_enge_produto_marca(p_empresa number, p_marca number) return varchar2 as
  v varchar2(100);
begin
  select max(descricao) into v from enge_produto_marca where empresa = p_empresa and codigo = p_marca;
  return v;
end;
/

create or replace function f_descricao_pilha(p_empresa number, p_filial number, p_pilha number) return varchar2 as
  v varchar2(30);
begin
  select max(descricao) into v from esto_pilha where empresa = p_empresa and filial = p_filial and pilha = p_pilha;
  return v;
end;
/

create or replace function f_sist_retorna_nome_usuario(p_codigo number) return varchar2 as
begin
  return f_sist_nome_usuario(p_codigo);
end;
/

create or replace function f_sist_retorna_nome_produto(p_empresa number, p_produto varchar2) return varchar2 as
  v varchar2(100);
begin
  select max(desc_produto) into v from v_enge_produto_cadastro where empresa = p_empresa and produto = p_produto;
  return v;
end;
/

create or replace function f_sist_valor_parametro_usuario(p_usuario number, p_campo number) return varchar2 as
begin
  return f_sist_parametro_usuariodef(p_usuario, p_campo, null);
end;
/

create or replace function f_sist_retorna_numero(p_valor varchar2) return varchar2 deterministic as
begin
  return regexp_replace(p_valor, '[^0-9]', '');
end;
/

create or replace function f_sist_retorna_cnpj(p_codigo number) return varchar2 as
  v varchar2(14);
begin
  select max(cpf_cnpj) into v from sist_correntista where codigo = p_codigo;
  return v;
end;
/

create or replace function f_sist_retorna_cnpj_empresa(p_empresa number, p_filial number) return varchar2 as
  v varchar2(20);
begin
  select max(f_sist_retorna_numero(cnpj)) into v from sist_empresa where empresa = p_empresa and filial = p_filial;
  return v;
end;
/

create or replace function f_fisc_cfop_descricao(p_cfop varchar2, p_seq number) return varchar2 as
  v varchar2(200);
begin
  select max(descricao) into v from fisc_nat_operacao where codigo = p_cfop and sequencial = p_seq;
  return v;
end;
/

create or replace function f_fisc_cst_sped_pis_cofins(p_empresa number, p_filial number, p_cfop varchar2, p_seq number) return varchar2 as
  v varchar2(10);
begin
  select max(cst_sped_pis_cofins) into v from fisc_nat_operacao_icms
   where empresa = p_empresa and filial = p_filial and cfop = p_cfop and cfop_seq = p_seq;
  return v;
end;
/

create or replace function f_enge_classif_fiscal(p_empresa number, p_produto varchar2) return varchar2 as
  v varchar2(20);
begin
  select max(classif_fiscal) into v from v_enge_produto_cadastro where empresa = p_empresa and produto = p_produto;
  return v;
end;
/

-- The NCM of a fiscal classification: its digits.
create or replace function f_fisc_ncm(p_classif varchar2) return varchar2 deterministic as
begin
  return f_sist_retorna_numero(p_classif);
end;
/

-- Stock of a product: what it holds (EstoqueDoProduto) and its movements (MovimentaEstoque).
create or replace package pkgEstoque as
  procedure EstoqueDoProduto(p_empresa number, p_filial number, p_estoque number, p_local_estoque number, p_produto varchar2,
    p_estoque_total out number, p_estoque_local out number, p_mensagem_erro out varchar2, p_erro out varchar2, p_filial_retorno out number);
  procedure MovimentaEstoque(p_empresa number, p_filial number, p_estoque number, p_local_estoque number, p_local_consumo varchar2,
    p_operacao number, p_produto varchar2, p_qtde number, p_docto varchar2, p_login number, p_obs varchar2, p_data varchar2,
    p_lote varchar2, p_fabricacao varchar2, p_validade varchar2, p_fornecedor number, p_mensagem_erro out varchar2, p_erro out varchar2);
end;
/

create or replace package body pkgEstoque as
  -- The stock of the product in the branch and stock, and in the location; the branch it is in.
  procedure EstoqueDoProduto(p_empresa number, p_filial number, p_estoque number, p_local_estoque number, p_produto varchar2,
    p_estoque_total out number, p_estoque_local out number, p_mensagem_erro out varchar2, p_erro out varchar2, p_filial_retorno out number) as
    v_existe number;
  begin
    p_erro := 'N';
    p_mensagem_erro := null;
    p_filial_retorno := p_filial;
    select count(*) into v_existe from enge_produto where empresa = p_empresa and produto = p_produto;
    if v_existe = 0 then
      p_erro := 'S';
      p_mensagem_erro := 'Produto ' || p_produto || ' não cadastrado';
      return;
    end if;
    p_estoque_total := f_esto_qtde(p_empresa, p_filial, p_estoque, p_produto);
    select nvl(sum(qtde), 0) into p_estoque_local from esto_produto_pilha
     where empresa = p_empresa and filial = p_filial and produto = p_produto and pilha = p_local_estoque;
  end;

  -- Posts one movement: the operation says entry (E) or exit (S); the stock, the location and the
  -- lot move by the quantity, and the ledger gets the row with the balance after it, valued at the
  -- product's average cost.
  procedure MovimentaEstoque(p_empresa number, p_filial number, p_estoque number, p_local_estoque number, p_local_consumo varchar2,
    p_operacao number, p_produto varchar2, p_qtde number, p_docto varchar2, p_login number, p_obs varchar2, p_data varchar2,
    p_lote varchar2, p_fabricacao varchar2, p_validade varchar2, p_fornecedor number, p_mensagem_erro out varchar2, p_erro out varchar2) as
    v_tipo varchar2(1);
    v_sinal number;
    v_saldo number;
    v_valor_saldo number;
    v_custo number;
    v_seq number;
  begin
    p_erro := 'N';
    p_mensagem_erro := null;
    select max(tipo_movto) into v_tipo from esto_operacao where codigo = p_operacao;
    if v_tipo is null or v_tipo not in ('E', 'S') then
      p_erro := 'S';
      p_mensagem_erro := 'Operação ' || p_operacao || ' não é de entrada nem de saída';
      return;
    end if;
    v_sinal := case when v_tipo = 'E' then 1 else -1 end;

    update esto_estoque set qtde = nvl(qtde, 0) + v_sinal * p_qtde
     where empresa = p_empresa and filial = p_filial and estoque = p_estoque and produto = p_produto;
    if sql%rowcount = 0 then
      insert into esto_estoque (empresa, filial, estoque, produto, qtde) values (p_empresa, p_filial, p_estoque, p_produto, v_sinal * p_qtde);
    end if;

    update esto_produto_pilha set qtde = nvl(qtde, 0) + v_sinal * p_qtde
     where empresa = p_empresa and filial = p_filial and produto = p_produto and pilha = p_local_estoque;
    if sql%rowcount = 0 then
      insert into esto_produto_pilha (empresa, filial, produto, pilha, qtde) values (p_empresa, p_filial, p_produto, p_local_estoque, v_sinal * p_qtde);
    end if;

    if p_lote is not null then
      update esto_lote set qtde = nvl(qtde, 0) + v_sinal * p_qtde
       where empresa = p_empresa and filial = p_filial and produto = p_produto and lote = p_lote;
      if sql%rowcount = 0 then
        insert into esto_lote (empresa, filial, produto, lote, qtde, fabricacao, validade, fornecedor)
        values (p_empresa, p_filial, p_produto, p_lote, v_sinal * p_qtde, to_date(p_fabricacao, 'DD/MM/YYYY'),
                to_date(p_validade, 'DD/MM/YYYY'), nullif(p_fornecedor, -1));
      end if;
    end if;

    select nvl(sum(qtde_entrada - qtde_saida), 0), nvl(sum(valor_entrada - valor_saida), 0)
      into v_saldo, v_valor_saldo
      from esto_entrada_saida where empresa = p_empresa and filial = p_filial and produto = p_produto;
    v_custo := f_cust_valor_custo_cardex(p_empresa, p_filial, p_produto);
    select nvl(max(seq_entrada_saida), 0) + 1 into v_seq from esto_entrada_saida where empresa = p_empresa and filial = p_filial;

    insert into esto_entrada_saida (empresa, filial, seq_entrada_saida, produto, estoque, pilha, operacao, tipo_movto, data,
      data_sistema, qtde, saldo_anterior, qtde_entrada, valor_entrada, qtde_saida, valor_saida, qtde_saldo, valor_saldo,
      documento, login, ip, obs, local_consumo, lote_fabricacao, filial_lote, fabricacao, validade_fabricacao, fornecedor)
    values (p_empresa, p_filial, v_seq, p_produto, p_estoque, p_local_estoque, p_operacao, v_tipo, to_date(p_data, 'DD/MM/YYYY'),
      sysdate, p_qtde, v_saldo, decode(v_tipo, 'E', p_qtde, 0), decode(v_tipo, 'E', round(p_qtde * v_custo, 2), 0),
      decode(v_tipo, 'S', p_qtde, 0), decode(v_tipo, 'S', round(p_qtde * v_custo, 2), 0), v_saldo + v_sinal * p_qtde,
      v_valor_saldo + v_sinal * round(p_qtde * v_custo, 2), p_docto, p_login, f_sist_ip(), p_obs, p_local_consumo, p_lote,
      decode(p_lote, null, null, p_filial), to_date(p_fabricacao, 'DD/MM/YYYY'), to_date(p_validade, 'DD/MM/YYYY'),
      nullif(p_fornecedor, -1));
  end;
end;
/

-- The name of a city.
create or replace function F_SIST_RETORNA_CIDADE2(p_cidade number) return varchar2 as
  v varchar2(100);
begin
  select max(descricao) into v from sist_cidade where codigo = p_cidade;
  return v;
end;
/

-- The initials of the state of a city.
create or replace function F_SIST_RETORNA_SIGLA_ESTADO(p_cidade number) return varchar2 as
  v varchar2(2);
begin
  select max(e.sigla) into v from sist_cidade c, sist_estado e where c.codigo = p_cidade and e.codigo = c.estado;
  return v;
end;
/

-- pkgBELVEBEX as db/schema.sql has it, with the sales screens' procedures beside.
create or replace package pkgBELVEBEX as
  -- The fields of a program and whether the screen shows them (cur_campos: campo, campo_label, mostrar).
  procedure TAB_PROGRAMAS_CAMPOS(p_programa number);
  -- Inserts (p_pedido blank or unknown) or updates an order header; the customer is p_codigo_cliente,
  -- else the party with p_cpf_cnpj, else a new customer from the header's data.
  procedure Belvebex_pedido(p_empresa number, p_filial number, p_pedido varchar2, p_tipo_pedido number, p_emissao varchar2,
    p_situacao number, p_cpf_cnpj varchar2, p_insc_estadual varchar2, p_nome_cliente varchar2, p_endereco varchar2,
    p_numero number, p_bairro varchar2, p_cidade number, p_cep varchar2, p_email varchar2, p_ddd varchar2, p_fone varchar2,
    p_codigo_cliente varchar2, p_repres number, p_transp varchar2, p_forma_pagto number, p_parcelas number,
    p_vencto_primeira varchar2, p_placa_transp varchar2, p_fatura_nfe varchar2, p_total_pedido number, p_perc_desconto number,
    p_valor_desconto number, p_valor_pedido number, p_obs varchar2, p_obs_nota varchar2, p_usuario number, p_frete varchar2,
    p_qtde number, p_vendedor_externo varchar2, p_pedido_retorno out varchar2, p_filial_retorno out number,
    p_cliente_retorno out number, p_tabela_preco number, p_complemento varchar2, p_prazos varchar2, p_valor_frete number,
    p_cod_issqn varchar2, p_mesa varchar2, p_valor_despesas number, p_valor_entrada number, p_nome_fantasia varchar2,
    p_sos number, p_qtde_especie number, p_peso_bruto number, p_peso_liquido number, p_especie varchar2,
    -- 043pd2
    p_validade varchar2, p_previsao_entrega varchar2, p_pedido_internet varchar2);
  -- Inserts an item (p_controle 'I') or changes the item with sequence p_seq_receb; p_seq_retorno is its sequence.
  procedure Belvebex_pedido_itens(p_empresa number, p_filial number, p_pedido varchar2, p_produto varchar2, p_seq_receb number,
    p_descricao varchar2, p_unidade varchar2, p_qtde number, p_preco_unitario number, p_valor_item number,
    p_perc_desconto number, p_perc_icms number, p_perc_ipi number, p_login number, p_excluido varchar2, p_valor_custo number,
    p_seq_retorno out number, p_controle varchar2, p_valor_origem number, p_obs varchar2);
  -- The loyalty-points movements of a customer in a period (cursor_pontos: codigo, data,
  -- historico, pontos, vencto): points earned, redeemed or reversed, then the adjustments
  -- (tipo 1 credit, 2 debit, signed).
  procedure ExtratoPontosFidelidade(p_empresa number, p_filial number, p_data_inicial date, p_data_final date,
                                    p_cliente number);
  -- Reverses one payment of a payable title (by day, amount and payment lot): the payment goes,
  -- its amount returns to the balance, the title is open again (0, or 11 while partly paid) and
  -- the history keeps the reversal date. p_mensagem tells why nothing was reversed.
  procedure p_cpag_estorna_pagto(p_empresa number, p_filial number, p_titulo varchar2, p_tipo_baixa number,
                                 p_login varchar2, p_motivo_estorno varchar2, p_data_baixa date, p_valor_pago number,
                                 p_mensagem_cheque out varchar2, p_mensagem out varchar2, p_codigo_erro out number,
                                 p_data_estorno date, p_lote_baixa number);
  -- The next master product code of a company: its highest numeric code plus one.
  procedure seq_enge_produto_mestre(p_empresa number, p_situacao_veiculo varchar2, p_codigo out varchar2);
  -- The last update of a product's supplier row and the last receipt of the product from that supplier.
  procedure admm_produto_fornecedor(p_empresa number, p_filial number, p_produto varchar2, p_fornecedor number,
    p_ultima_atualizacao out date, p_aviso out number, p_nota_serie out varchar2, p_data_ultima_compra out varchar2,
    p_valor_ultima_compra out number);
  -- 043 FormFluxoCaixa (added by the cash screens): the cash flow, model 1 (cur_fluxo: empresa, filial,
  -- fantasia, conta, desc_conta, titulo, descricao, vencto, credito, debito, tipo_conta, cod_cheque) in
  -- due-date order: the forecasts (tipo_conta 1), the open receivables (2) and the open payables (3)
  -- due in the period, of one branch or all (-1); an account (else -1) keeps its forecasts only.
  procedure Fluxo_modelo_1(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial date,
                           p_data_final date, p_conta number);
  -- 043pd: CancelaPedido, ReabrePedido (FormPedidoLoja, FormPedidoVarejo, FormPedidoDelivery).
  -- Cancels an order (situacao 1) or opens it again (situacao 0); p_controle_retorno 0 when done,
  -- 1 with p_mensagem when there is no such order.
  procedure CancelaPedido(p_empresa number, p_filial number, p_pedido varchar2, p_login number,
    p_mensagem out varchar2, p_controle_retorno out number);
  -- 043fp: finishes an open order (situacao 2): one receivable an instalment (titulo pedido/n, one
  -- a month from the order's first due date, the order's value split in whole cents, the last
  -- taking the cents left over), all under one standard title (the branch's crec_titulo sequence,
  -- returned in p_titulo_padrao_retorno), and the instalments in coml_pedido_titulo.
  -- p_controle_retorno 0 when done; 1 no such order, 2 not open, 3 billed (parameter 814 'S',
  -- branch below 500) without a CFOP, each with p_mensagem.
  procedure FinalizaPedido(p_empresa number, p_filial number, p_pedido varchar2, p_login number, p_titulo_padrao number,
    p_tipo_pedido number, p_titulo_padrao_retorno out number, p_mensagem out varchar2, p_controle_retorno out number);
  procedure ReabrePedido(p_empresa number, p_filial number, p_pedido varchar2, p_login number,
    p_mensagem out varchar2, p_controle_retorno out number);
  -- 043pd: belvebex_consulta_pedido(_itens) (FormPedidoLoja, FormPedidoVarejo, FormPedidoDelivery).
  -- An order's header with its customer (cursor_pedido); data_faturar is the first due date it was
  -- saved with, else its first title's due date, else its issue date (043fp).
  procedure belvebex_consulta_pedido(p_empresa number, p_filial number, p_pedido varchar2);
  -- An order's items in sequence (cursor_pedido).
  procedure belvebex_consulta_pedido_itens(p_empresa number, p_filial number, p_pedido varchar2);
  -- 043pd: Dorriria_pedido (FormPedidoLoja, FormPedidoVarejo, FormPedidoDelivery).
  -- A product as an order item (cursor_produto): its price in the price table p_tabela_preco, cost,
  -- stock and weights; situacao_retorno 1 = no such product, 3 = no price, else 0.
  procedure Dorriria_pedido(p_empresa number, p_filial number, p_produto varchar2, p_repres number,
    p_tabela_preco number, p_tipo_pedido number, p_cliente number);
  -- 043pd: Belvebex_clientes (FormPedidoLoja, FormPedidoVarejo, FormPedidoDelivery).
  -- A customer by code (p_cliente), or by CPF/CNPJ when p_cliente is -1, with its sales terms
  -- (cursor_cliente): credito 1 = one title overdue, 2 = more than one.
  procedure Belvebex_clientes(p_empresa number, p_filial number, p_cliente number, p_cpf_cnpj varchar2);
  -- 043cx2: FormFluxoCaixa's cash flow (model 2). The most movements that fall on one due date of
  -- the period (cur_celulas: celulas), counted over the rows that Fluxo_caixa gives; 0 without any.
  procedure Fluxo_maximo_celulas(p_empresa number, p_filial number, p_data_inicial date, p_data_final date,
                                 p_conta number);
  -- 043cx2: the opening balance of the branch (-1 all) and account (-1 all) (cur_saldo: saldo_inicial).
  procedure Fluxo_Saldo_inicial(p_empresa number, p_filial number, p_conta number);
  -- 043cx2: the cash flow's movements, the rows of model 1 (cur_fluxo).
  procedure Fluxo_caixa(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial date,
                        p_data_final date, p_conta number);
  -- 043cx2: the opening balance's accounts (cur_saldo: conta, desc_conta with its balance).
  procedure Fluxo_obs_saldo(p_empresa number, p_filial number, p_conta varchar2);
  -- 043cx2: a receivable's note (cur_obs_receber).
  procedure Fluxo_obs_receber(p_empresa number, p_filial number, p_titulo varchar2);
  -- 043cx2: a payable's note (cur_obs_pagar).
  procedure Fluxo_obs_pagar(p_empresa number, p_filial number, p_titulo varchar2);
  -- 043cx2: FormReceitaDespesa (1097), the cost and expense analysis. Each cost account of the plan
  -- (a heading: data null) in tree order, followed by the entries booked to it (cur_despesas:
  -- codigo_conta, descricao_conta, nivel, tipo 0 revenue / 1 expense, data, historico, docto,
  -- docto_entrada, valor, filial, saldo, setor); revenues first, as account 0. The date compared
  -- is the due date (p_tipo_data_filtrar 1), issue (2), registration (3), invoice entry (4), cost
  -- date (5) or settlement (6); p_situacao 0 open, 10 paid, 11 partly paid, 12 open or partly, -1 all.
  procedure p_despesa_custos(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial varchar2,
    p_data_final varchar2, p_conta number, p_tipo_data_filtrar number, p_fornecedor varchar2, P_FILTRA_CONTA varchar2,
    p_tipo_despesa varchar2, p_situacao number, p_grupo_empresa number);
  -- 043cx2: the entries of p_despesa_custos summed by cost account, each account of the plan
  -- heading its own sum (cur_despesas: codigo_conta, descricao_conta, nivel, tipo, valor; valor 0
  -- on the headings).
  procedure p_1097_agrupador(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial date,
    p_data_final date, p_conta number, p_tipo_data_filtrar number, p_fornecedor varchar2, p_situacao number,
    p_grupo_empresa number);
  -- 043cx2: fills temp_rel_1097 with the company's entries summed by account and month of the
  -- period (valor_1 is the first month), with the account's first three levels.
  procedure p_gera_1097_sintetico(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial date,
    p_data_final date, p_conta number, p_tipo_data_filtrar number, p_tipo_despesa varchar2, p_grupo_empresa number,
    p_fornecedor varchar2);
  -- 043es2: relatorio_gerencial_1 (043 and 046 FormRelatorioGerencial_1, program 1957).
  -- One row per day of the period (cur_retorno: dia, valor_fatura, valor_pedidos, valor_compras,
  -- valor_pagamentos, valor_recebimentos, valor_servicos) in date order: the invoices issued and the
  -- orders taken (neither cancelled, situacao 1), the purchases and service invoices booked, the
  -- payables paid and the receivables received; -1 in a filter means all.
  procedure relatorio_gerencial_1(p_empresa number, p_filial number, p_cliente number, p_fornecedor number,
                                  p_representante number, p_data_ini date, p_data_fin date);
  -- 043cr: whether a CPF (11 digits) or CNPJ (14 digits) is well formed, its check digits right
  -- and not registered on another correntista with the same state registration (p_erro 'S' and
  -- the reason in p_mensagem; 'N' when it may be saved). 043 and 046 FormCorrentista.
  procedure p_valida_cpf_cnpj(p_empresa number, p_filial number, p_cpf_cnpj varchar2, p_codigo varchar2,
    p_insc_estadual varchar2, p_mensagem out varchar2, p_erro out varchar2);
  -- 043cr: whether a state registration is ISENTO or 8 to 14 digits (dots, dashes, slashes and
  -- spaces aside); out_insc_estadual gives it without them, the message names the city's state.
  procedure p_valida_insc_estadual(p_empresa number, p_filial number, p_insc_estadual varchar2,
    out_insc_estadual out varchar2, p_mensagem out varchar2, p_erro out varchar2, p_cidade number);
  -- 046v2
  -- The next EAN-13 bar code for a product group of the company: the twelve digits after the
  -- highest group code yet (from 789000000000, the prefix of Brazil), and their check digit.
  procedure codigo_barras_ean(p_empresa number, p_filial number, p_codigo_barras out varchar2, p_mensagem out varchar2);
end;
/

create or replace package body pkgBELVEBEX as
  procedure TAB_PROGRAMAS_CAMPOS(p_programa number) as
  begin
    select campo, campo_label, mostrar
      from sist_programas_campos
     where programa = p_programa
     order by campo;
  end;

  procedure Belvebex_pedido(p_empresa number, p_filial number, p_pedido varchar2, p_tipo_pedido number, p_emissao varchar2,
    p_situacao number, p_cpf_cnpj varchar2, p_insc_estadual varchar2, p_nome_cliente varchar2, p_endereco varchar2,
    p_numero number, p_bairro varchar2, p_cidade number, p_cep varchar2, p_email varchar2, p_ddd varchar2, p_fone varchar2,
    p_codigo_cliente varchar2, p_repres number, p_transp varchar2, p_forma_pagto number, p_parcelas number,
    p_vencto_primeira varchar2, p_placa_transp varchar2, p_fatura_nfe varchar2, p_total_pedido number, p_perc_desconto number,
    p_valor_desconto number, p_valor_pedido number, p_obs varchar2, p_obs_nota varchar2, p_usuario number, p_frete varchar2,
    p_qtde number, p_vendedor_externo varchar2, p_pedido_retorno out varchar2, p_filial_retorno out number,
    p_cliente_retorno out number, p_tabela_preco number, p_complemento varchar2, p_prazos varchar2, p_valor_frete number,
    p_cod_issqn varchar2, p_mesa varchar2, p_valor_despesas number, p_valor_entrada number, p_nome_fantasia varchar2,
    p_sos number, p_qtde_especie number, p_peso_bruto number, p_peso_liquido number, p_especie varchar2,
    -- 043pd2
    p_validade varchar2, p_previsao_entrega varchar2, p_pedido_internet varchar2) as
    v_cliente number;
    v_pedido number;
    v_existe number;
    v_emissao date;
  begin
    v_cliente := p_codigo_cliente;
    if v_cliente is null and p_cpf_cnpj is not null then
      select max(codigo) into v_cliente from sist_correntista where cpf_cnpj = p_cpf_cnpj;
    end if;
    if v_cliente is null and p_nome_cliente is not null then
      select nvl(max(codigo), 0) + 1 into v_cliente from sist_correntista;
      insert into sist_correntista (codigo, cpf_cnpj, nome, nome_fantasia, endereco, numero, complemento, bairro, cidade, cep,
                                    e_mail, ddd_fone, fone, insc_estadual, data_cadastro, usuario_cadastro)
      values (v_cliente, p_cpf_cnpj, p_nome_cliente, nvl(p_nome_fantasia, p_nome_cliente), p_endereco, p_numero, p_complemento,
              p_bairro, p_cidade, p_cep, p_email, p_ddd, p_fone, p_insc_estadual, sysdate, p_usuario);
      insert into coml_cliente (codigo, repres, condicao_pagto) values (v_cliente, p_repres, p_forma_pagto);
    end if;
    v_emissao := nvl(to_date(p_emissao, 'dd/mm/yyyy'), trunc(sysdate));
    v_pedido := p_pedido;
    if v_pedido is null then
      select nvl(max(pedido), 0) + 1 into v_pedido from coml_pedido where empresa = p_empresa and filial = p_filial;
    end if;
    select count(*) into v_existe from coml_pedido where empresa = p_empresa and filial = p_filial and pedido = v_pedido;
    if v_existe = 0 then
      insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, tipo_pedido, condicao_pagto, obs,
                               desconto, valor_frete, valor, mesa, usuario, data_sistema, pedido_internet,
                               frete, faturar, parcelas, vencto_primeira, tipo_venda) -- 043fp
      values (p_empresa, p_filial, v_pedido, v_cliente, p_repres, v_emissao, nvl(p_situacao, 0), p_tipo_pedido, p_forma_pagto,
              p_obs, p_valor_desconto, p_valor_frete, p_valor_pedido, p_mesa, p_usuario, sysdate, p_pedido_internet, -- 043pd2
              p_frete, p_fatura_nfe, p_parcelas, to_date(p_vencto_primeira, 'dd/mm/yyyy'), -- 043fp
              -- The type as 142 names it: the screens' 3 Orçamento, 5 Bonificado, 4 Consignado, 6 Pontos
              -- fidelidade and 20 Delivery; a sale (0, and 1 of the services and the card sales) is 'P'.
              decode(p_tipo_pedido, 3, 'O', 5, 'B', 4, 'C', 6, 'F', 20, 'D', 'P'));
    else
      update coml_pedido
         set cliente = nvl(v_cliente, cliente), repres = nvl(p_repres, repres), situacao = nvl(p_situacao, situacao),
             obs = nvl(p_obs, obs), desconto = nvl(p_valor_desconto, desconto), valor_frete = nvl(p_valor_frete, valor_frete),
             mesa = nvl(p_mesa, mesa), usuario_ultima_atualizacao = p_usuario,
             -- 043fp: what the screen shows now: its total, payment form, freight, billing and instalments.
             valor = nvl(p_valor_pedido, valor), condicao_pagto = nvl(p_forma_pagto, condicao_pagto), frete = nvl(p_frete, frete),
             faturar = nvl(p_fatura_nfe, faturar), parcelas = nvl(p_parcelas, parcelas),
             vencto_primeira = nvl(to_date(p_vencto_primeira, 'dd/mm/yyyy'), vencto_primeira)
       where empresa = p_empresa and filial = p_filial and pedido = v_pedido;
    end if;
    p_pedido_retorno := v_pedido;
    p_filial_retorno := p_filial;
    p_cliente_retorno := v_cliente;
  end;

  procedure Belvebex_pedido_itens(p_empresa number, p_filial number, p_pedido varchar2, p_produto varchar2, p_seq_receb number,
    p_descricao varchar2, p_unidade varchar2, p_qtde number, p_preco_unitario number, p_valor_item number,
    p_perc_desconto number, p_perc_icms number, p_perc_ipi number, p_login number, p_excluido varchar2, p_valor_custo number,
    p_seq_retorno out number, p_controle varchar2, p_valor_origem number, p_obs varchar2) as
    v_seq number;
    v_existe number;
  begin
    v_seq := p_seq_receb;
    if v_seq is null or v_seq = 0 then
      select nvl(max(sequencia), 0) + 1 into v_seq from coml_pedido_itens where empresa = p_empresa and filial = p_filial and pedido = p_pedido;
    end if;
    select count(*) into v_existe from coml_pedido_itens where empresa = p_empresa and filial = p_filial and pedido = p_pedido and sequencia = v_seq;
    if v_existe = 0 then
      -- 043dl2: the item keeps its cost and origin value (the order's query reads them back).
      insert into coml_pedido_itens (empresa, filial, pedido, sequencia, produto, descricao, unidade, qtde, preco_unitario,
                                     valor_item, perc_desconto, obs, impresso, valor_custo, valor_origem, saldo)
      values (p_empresa, p_filial, p_pedido, v_seq, p_produto, p_descricao, p_unidade, p_qtde, p_preco_unitario,
              p_valor_item, p_perc_desconto, p_obs, 'N', p_valor_custo, p_valor_origem, p_qtde);
    else
      update coml_pedido_itens
         set produto = p_produto, descricao = p_descricao, qtde = p_qtde, preco_unitario = p_preco_unitario,
             valor_item = p_valor_item, perc_desconto = p_perc_desconto, obs = p_obs,
             valor_custo = p_valor_custo, valor_origem = p_valor_origem -- 043dl2
       where empresa = p_empresa and filial = p_filial and pedido = p_pedido and sequencia = v_seq;
    end if;
    p_seq_retorno := v_seq;
  end;

  procedure ExtratoPontosFidelidade(p_empresa number, p_filial number, p_data_inicial date, p_data_final date,
                                    p_cliente number) as
  begin
    select codigo, data, historico, pontos, vencto
      from (select codigo, data, historico, pontos, vencto
              from mark_pontos_fidelidade
             where empresa = p_empresa and cliente = p_cliente and date(data) between p_data_inicial and p_data_final
            union all
            select codigo, data, historico, decode(tipo, 1, pontos, pontos * -1) pontos, null vencto
              from mark_ajuste_pontos_fidelidade
             where empresa = p_empresa and cliente = p_cliente and date(data) between p_data_inicial and p_data_final) m
     order by data, codigo;
  end;

  procedure p_cpag_estorna_pagto(p_empresa number, p_filial number, p_titulo varchar2, p_tipo_baixa number,
                                 p_login varchar2, p_motivo_estorno varchar2, p_data_baixa date, p_valor_pago number,
                                 p_mensagem_cheque out varchar2, p_mensagem out varchar2, p_codigo_erro out number,
                                 p_data_estorno date, p_lote_baixa number) as
    v_pago number;
  begin
    p_mensagem_cheque := null;
    p_mensagem := null;
    p_codigo_erro := 0;
    select sum(valor_pago) into v_pago from cpag_titulo_pagto
     where empresa = p_empresa and filial = p_filial and titulo = p_titulo
       and trunc(data_baixa) = trunc(p_data_baixa) and round(valor_pago, 2) = round(p_valor_pago, 2)
       and nvl(lote_baixa, 0) = nvl(p_lote_baixa, 0);
    if v_pago is null then
      p_mensagem := 'Pagamento não encontrado para estorno';
      p_codigo_erro := 1;
      return;
    end if;
    delete from cpag_titulo_pagto
     where empresa = p_empresa and filial = p_filial and titulo = p_titulo
       and trunc(data_baixa) = trunc(p_data_baixa) and round(valor_pago, 2) = round(p_valor_pago, 2)
       and nvl(lote_baixa, 0) = nvl(p_lote_baixa, 0);
    update cpag_titulo
       set saldo = least(valor, nvl(saldo, 0) + v_pago),
           situacao = case when nvl(saldo, 0) + v_pago >= valor then 0 else 11 end,
           login_alteracao = p_login
     where empresa = p_empresa and filial = p_filial and titulo = p_titulo;
    insert into cpag_titulo_movto (empresa, filial, titulo, data, login, movto)
    values (p_empresa, p_filial, p_titulo, sysdate, p_login,
            'Estorno em ' || to_char(p_data_estorno, 'dd/mm/yyyy') || ' do pagamento de ' || to_char(p_data_baixa, 'dd/mm/yyyy') || ': ' || v_pago);
  end;

  procedure seq_enge_produto_mestre(p_empresa number, p_situacao_veiculo varchar2, p_codigo out varchar2) as
  begin
    select cast(nvl(max(cast(codigo as decimal(20))), 0) + 1 as char) into p_codigo
      from enge_produto_mestre
     where empresa = p_empresa and codigo regexp '^[0-9]+$';
  end;

  procedure admm_produto_fornecedor(p_empresa number, p_filial number, p_produto varchar2, p_fornecedor number,
    p_ultima_atualizacao out date, p_aviso out number, p_nota_serie out varchar2, p_data_ultima_compra out varchar2,
    p_valor_ultima_compra out number) as
  begin
    select max(data) into p_ultima_atualizacao from admm_produto_fornecedor
     where empresa = p_empresa and produto = p_produto and fornecedor = p_fornecedor;
    select max(aviso) into p_aviso from v_admm_aviso
     where empresa = p_empresa and filial = p_filial and produto = p_produto and fornecedor = p_fornecedor
       and nvl(situacao, 0) <> 1
       and data_entrada = (select max(data_entrada) from v_admm_aviso
                            where empresa = p_empresa and filial = p_filial and produto = p_produto
                              and fornecedor = p_fornecedor and nvl(situacao, 0) <> 1);
    select max(docto_entrada || '/' || serie), max(to_char(data_entrada, 'DD/MM/YYYY')), max(preco_unitario)
      into p_nota_serie, p_data_ultima_compra, p_valor_ultima_compra
      from v_admm_aviso
     where empresa = p_empresa and filial = p_filial and aviso = p_aviso and produto = p_produto;
  end;
  -- 043 FormFluxoCaixa (added by the cash screens).
  procedure Fluxo_modelo_1(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial date,
                           p_data_final date, p_conta number) as
  begin
    select m.* from (
      select a.empresa, a.filial, e.fantasia, a.conta, c.nome desc_conta, cast(a.codigo as char(20)) titulo, a.descricao,
             a.vencto, nvl(a.credito, 0) credito, nvl(a.debito, 0) debito, 1 tipo_conta, null cod_cheque
        from finc_fluxo_caixa_previsao a
        left join cont_conta_banco c on c.empresa = a.empresa and c.filial = a.filial and c.codigo = a.conta
        left join sist_empresa e on e.empresa = a.empresa and e.filial = a.filial
       where a.empresa = p_empresa and (p_filial_escolhida = -1 or a.filial = p_filial_escolhida)
         and (p_conta = -1 or a.conta = p_conta) and date(a.vencto) between p_data_inicial and p_data_final
      union all
      select t.empresa, t.filial, e.fantasia, null, 'Contas a receber', t.titulo, c.nome, t.vencto, t.saldo, 0, 2, null
        from crec_titulo t
        join v_coml_cliente c on c.codigo = t.cliente
        left join sist_empresa e on e.empresa = t.empresa and e.filial = t.filial
       where t.empresa = p_empresa and (p_filial_escolhida = -1 or t.filial = p_filial_escolhida) and p_conta = -1
         and t.saldo > 0 and date(t.vencto) between p_data_inicial and p_data_final
      union all
      select t.empresa, t.filial, e.fantasia, null, 'Contas a pagar', t.titulo, f.nome, t.vencto, 0, t.saldo, 3, null
        from cpag_titulo t
        join v_cpag_fornecedor f on f.codigo = t.fornecedor
        left join sist_empresa e on e.empresa = t.empresa and e.filial = t.filial
       where t.empresa = p_empresa and (p_filial_escolhida = -1 or t.filial = p_filial_escolhida) and p_conta = -1
         and t.saldo > 0 and date(t.vencto) between p_data_inicial and p_data_final) m
     order by m.vencto, m.tipo_conta, m.titulo;
  end;
  -- 043fp: FinalizaPedido.
  procedure FinalizaPedido(p_empresa number, p_filial number, p_pedido varchar2, p_login number, p_titulo_padrao number,
    p_tipo_pedido number, p_titulo_padrao_retorno out number, p_mensagem out varchar2, p_controle_retorno out number) as
    v_existe number;
    v_situacao number;
    v_cfop number;
    v_parcelas number;
    v_valor number(15,2);
    v_parcela number(15,2);
    v_vencto date;
    v_padrao number := p_titulo_padrao;
  begin
    select count(*), max(nvl(situacao, 0)), max(nvl(nat_operacao, 0)), max(greatest(nvl(parcelas, 1), 1)), max(nvl(valor, 0)),
           max(nvl(vencto_primeira, emissao))
      into v_existe, v_situacao, v_cfop, v_parcelas, v_valor, v_vencto
      from coml_pedido where empresa = p_empresa and filial = p_filial and pedido = p_pedido;
    if v_existe = 0 then
      p_mensagem := 'Pedido não encontrado';
      p_controle_retorno := 1;
    elsif v_situacao <> 0 then
      p_mensagem := 'Somente pedidos em aberto podem ser finalizados';
      p_controle_retorno := 2;
    elsif f_sist_valor_parametro(p_empresa, p_filial, 814) = 'S' and p_filial < 500 and v_cfop = 0 then
      p_mensagem := 'CFOP não informada no pedido';
      p_controle_retorno := 3;
    else
      if v_padrao is null then
        insert ignore into sist_sequencias_filial (empresa, filial, crec_titulo) values (p_empresa, p_filial, 1);
        select crec_titulo into v_padrao from sist_sequencias_filial where empresa = p_empresa and filial = p_filial for update;
        update sist_sequencias_filial set crec_titulo = crec_titulo + 1 where empresa = p_empresa and filial = p_filial;
      end if;
      v_parcela := (v_valor * 100 div v_parcelas) * 0.01;
      for i in 1 .. v_parcelas loop
        insert ignore into coml_pedido_titulo (empresa, filial, pedido, parcela, condicao_pagto, vencto, valor_titulo, titulo, situacao)
        select empresa, filial, pedido, i, condicao_pagto, add_months(v_vencto, i - 1),
               case when i = v_parcelas then v_valor - v_parcela * (v_parcelas - 1) else v_parcela end, pedido || '/' || i, 0
          from coml_pedido where empresa = p_empresa and filial = p_filial and pedido = p_pedido;
        insert ignore into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, pedido, cliente, repres, situacao,
                                        login, condicao_pagto, titulo_padrao, data_sistema, moeda)
        select t.empresa, t.filial, t.titulo, trunc(sysdate), t.vencto, t.valor_titulo, t.valor_titulo, t.pedido, p.cliente, p.repres,
               0, p_login, t.condicao_pagto, v_padrao, sysdate, nvl(p.moeda, 1)
          from coml_pedido p, coml_pedido_titulo t
         where p.empresa = p_empresa and p.filial = p_filial and p.pedido = p_pedido
           and t.empresa = p.empresa and t.filial = p.filial and t.pedido = p.pedido and t.parcela = i;
      end loop;
      update coml_pedido set situacao = 2, usuario_ultima_atualizacao = p_login
       where empresa = p_empresa and filial = p_filial and pedido = p_pedido;
      p_titulo_padrao_retorno := v_padrao;
      p_mensagem := 'Pedido finalizado';
      p_controle_retorno := 0;
    end if;
  end;
  -- 043pd: CancelaPedido, ReabrePedido.
  procedure CancelaPedido(p_empresa number, p_filial number, p_pedido varchar2, p_login number,
    p_mensagem out varchar2, p_controle_retorno out number) as
  begin
    update coml_pedido set situacao = 1, data_canc = sysdate, usuario_ultima_atualizacao = p_login
     where empresa = p_empresa and filial = p_filial and pedido = p_pedido;
    if sql%rowcount = 0 then
      p_mensagem := 'Pedido não encontrado';
      p_controle_retorno := 1;
    else
      p_mensagem := 'Pedido cancelado';
      p_controle_retorno := 0;
    end if;
  end;
  procedure ReabrePedido(p_empresa number, p_filial number, p_pedido varchar2, p_login number,
    p_mensagem out varchar2, p_controle_retorno out number) as
  begin
    update coml_pedido set situacao = 0, data_canc = null, usuario_ultima_atualizacao = p_login
     where empresa = p_empresa and filial = p_filial and pedido = p_pedido;
    if sql%rowcount = 0 then
      p_mensagem := 'Pedido não encontrado';
      p_controle_retorno := 1;
    else
      p_mensagem := 'Pedido reaberto';
      p_controle_retorno := 0;
    end if;
  end;
  -- 043pd: belvebex_consulta_pedido(_itens).
  procedure belvebex_consulta_pedido(p_empresa number, p_filial number, p_pedido varchar2) as
  begin
    select a.filial, a.pedido, a.emissao, nvl(a.situacao, 0) situacao, nvl(a.tipo_pedido, 0) tipo_pedido, a.cliente,
           c.nome, c.cpf_cnpj, c.insc_estadual, c.endereco, c.numero, c.complemento, c.bairro, c.cidade, c.cep, c.e_mail,
           c.ddd_fone, c.fone, a.repres, a.condicao_pagto forma_pagamento, c.prazo_pagto prazo, nvl(c.tabela_preco, 0) tabela_preco,
           nvl(a.parcelas, (select count(*) from crec_titulo t where t.empresa = a.empresa and t.filial = a.filial and t.pedido = a.pedido)) parcelas_titulo, -- 043fp
           nvl(a.vencto_primeira, nvl((select min(t.vencto) from crec_titulo t where t.empresa = a.empresa and t.filial = a.filial and t.pedido = a.pedido),
               a.emissao)) data_faturar, -- 043fp
           a.faturar, -- 043fp
           decode(nvl(a.valor, 0), 0, 0, round(nvl(a.desconto, 0) * 100 * power(a.valor + nvl(a.desconto, 0), -1), 2)) perc_desconto,
           a.obs, a.cupom_fiscal, a.mesa,
           a.frete, -- 043fp
           -- 046pl: 046's store order (FormPedidoLoja) also reads the carrier's plate, the carrier and the
           -- outside seller; coml_pedido holds the carrier only
           null placa, a.transp, null vendedor_externo
      from coml_pedido a, v_coml_cliente c
     where a.empresa = p_empresa and a.filial = p_filial and a.pedido = p_pedido and c.codigo = a.cliente;
  end;
  procedure belvebex_consulta_pedido_itens(p_empresa number, p_filial number, p_pedido varchar2) as
  begin
    select i.sequencia, i.produto, nvl(i.descricao, p.desc_produto) descricao, nvl(i.unidade, p.unidade) unidade_uso, i.qtde,
           i.preco_unitario, i.valor_item, i.perc_desconto, i.perc_icms, i.perc_ipi, i.valor_custo,
           nvl(i.valor_origem, i.preco_unitario) valor_origem, i.lote_estoque, i.lote_validade, null lote_fabricacao,
           null ordem_compra, null item_compra, null pontos, null pontos_kit
      from coml_pedido_itens i
      left join v_enge_produto_cadastro p on p.empresa = i.empresa and p.produto = i.produto
     where i.empresa = p_empresa and i.filial = p_filial and i.pedido = p_pedido
     order by i.sequencia;
  end;
  -- 043pd: Dorriria_pedido.
  procedure Dorriria_pedido(p_empresa number, p_filial number, p_produto varchar2, p_repres number,
    p_tabela_preco number, p_tipo_pedido number, p_cliente number) as
  begin
    select a.produto, a.desc_produto, a.unidade, f_cust_preco_venda(p_empresa, p_filial, a.produto, p_tabela_preco) preco_produto,
           0 perc_icms, nvl(m.perc_ipi_venda, 0) perc_ipi, f_cust_preco_custo(p_empresa, p_filial, a.produto) valor_custo,
           f_esto_qtde_estoque(p_empresa, p_filial, a.produto, null) qtde_em_estoque,
           decode(nvl(a.controla_estoque, 'N'), 'S', 'N', 'S') permite_venda_sem_estoque,
           a.peso_bruto, a.peso_liquido, p_filial filial_estoque,
           case when a.produto is null then 1
                when f_cust_preco_venda(p_empresa, p_filial, a.produto, p_tabela_preco) <= 0 then 3
                else 0 end situacao_retorno
      from (select 1 x) d
      left join v_enge_produto_cadastro a on a.empresa = p_empresa and a.produto = p_produto
      left join enge_produto_mestre m on m.empresa = a.empresa and m.codigo = a.produto_mestre;
  end;
  -- 043pd: Belvebex_clientes.
  procedure Belvebex_clientes(p_empresa number, p_filial number, p_cliente number, p_cpf_cnpj varchar2) as
  begin
    select c.codigo, c.nome, c.nome_fantasia, c.endereco, c.numero, c.complemento, c.bairro, c.cidade, c.cep,
           c.cpf_cnpj, c.insc_estadual, c.e_mail, c.ddd_fone, c.fone, c.comissao, c.repres, c.vendedor_externo,
           c.condicao_pagto, c.prazo_pagto, c.sos, c.tabela_preco,
           nvl(c.limite_credito, 0) - (select nvl(sum(t.saldo), 0) from crec_titulo t
                                        where t.empresa = p_empresa and t.cliente = c.codigo and t.saldo > 0) limite_disponivel,
           (select case when count(*) = 0 then 0 when count(*) = 1 then 1 else 2 end from crec_titulo t
             where t.empresa = p_empresa and t.cliente = c.codigo and t.saldo > 0 and t.vencto < trunc(sysdate)) credito
      from v_coml_cliente c
     where (p_cliente <> -1 and c.codigo = p_cliente)
        or (p_cliente = -1 and c.cpf_cnpj = p_cpf_cnpj);
  end;
  -- 043cx2: FormFluxoCaixa's cash flow (model 2).
  procedure Fluxo_maximo_celulas(p_empresa number, p_filial number, p_data_inicial date, p_data_final date,
                                 p_conta number) as
  begin
    select nvl(max(n), 0) celulas from (
      select m.vencto, count(*) n from (
        select a.vencto from finc_fluxo_caixa_previsao a
         where a.empresa = p_empresa and (p_filial = -1 or a.filial = p_filial) and (p_conta = -1 or a.conta = p_conta)
           and date(a.vencto) between p_data_inicial and p_data_final
        union all
        select t.vencto from crec_titulo t
         where t.empresa = p_empresa and (p_filial = -1 or t.filial = p_filial) and p_conta = -1 and t.saldo > 0
           and date(t.vencto) between p_data_inicial and p_data_final
        union all
        select t.vencto from cpag_titulo t
         where t.empresa = p_empresa and (p_filial = -1 or t.filial = p_filial) and p_conta = -1 and t.saldo > 0
           and date(t.vencto) between p_data_inicial and p_data_final) m
       group by m.vencto) c;
  end;
  procedure Fluxo_Saldo_inicial(p_empresa number, p_filial number, p_conta number) as
  begin
    select nvl(sum(s.saldo), 0) saldo_inicial from finc_fluxo_caixa_saldo_inicial s
     where s.empresa = p_empresa and (p_filial = -1 or s.filial = p_filial) and (p_conta = -1 or s.conta = p_conta);
  end;
  procedure Fluxo_caixa(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial date,
                        p_data_final date, p_conta number) as
  begin
    Fluxo_modelo_1(p_empresa, p_filial, p_filial_escolhida, p_data_inicial, p_data_final, p_conta);
  end;
  procedure Fluxo_obs_saldo(p_empresa number, p_filial number, p_conta varchar2) as
  begin
    select s.conta, concat(nvl(c.nome, s.descricao), ': ', format(nvl(s.saldo, 0), 2, 'pt_BR')) desc_conta
      from finc_fluxo_caixa_saldo_inicial s
      left join cont_conta_banco c on c.empresa = s.empresa and c.filial = s.filial and c.codigo = s.conta
     where s.empresa = p_empresa and (p_filial = -1 or s.filial = p_filial) and (p_conta = '-1' or s.conta = p_conta)
     order by s.filial, s.conta;
  end;
  procedure Fluxo_obs_receber(p_empresa number, p_filial number, p_titulo varchar2) as
  begin
    select c.nome nome_cliente, t.titulo, t.vencto, t.emissao, b.nome desc_conta, r.nome nome_repres,
           concat('NF: ', t.nota_fiscal) nota_fiscal, concat('Pedido: ', t.pedido) pedido, null data_cartorio,
           e.fantasia nome_filial, t.obs
      from crec_titulo t
      join v_coml_cliente c on c.codigo = t.cliente
      left join v_coml_repres r on r.codigo = t.repres
      left join cont_conta_banco b on b.empresa = t.empresa and b.filial = t.filial and b.codigo = t.conta_banco
      left join sist_empresa e on e.empresa = t.empresa and e.filial = t.filial
     where t.empresa = p_empresa and t.filial = p_filial and t.titulo = p_titulo;
  end;
  procedure Fluxo_obs_pagar(p_empresa number, p_filial number, p_titulo varchar2) as
  begin
    select f.nome nome_fornecedor, t.titulo, t.vencto, t.emissao, b.nome desc_conta,
           concat('NF: ', t.nota_fiscal) nota_fiscal, concat('Aviso: ', t.aviso) aviso, e.fantasia nome_filial, t.obs
      from cpag_titulo t
      join v_cpag_fornecedor f on f.codigo = t.fornecedor
      left join cont_conta_banco b on b.empresa = t.empresa and b.filial = t.filial and b.codigo = t.conta_banco
      left join sist_empresa e on e.empresa = t.empresa and e.filial = t.filial
     where t.empresa = p_empresa and t.filial = p_filial and t.titulo = p_titulo;
  end;
  -- 043cx2: FormReceitaDespesa (1097).
  procedure p_despesa_custos(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial varchar2,
    p_data_final varchar2, p_conta number, p_tipo_data_filtrar number, p_fornecedor varchar2, P_FILTRA_CONTA varchar2,
    p_tipo_despesa varchar2, p_situacao number, p_grupo_empresa number) as
    v_inicial date := case when instr(p_data_inicial, '/') > 0 then str_to_date(p_data_inicial, '%d/%m/%Y') else date(p_data_inicial) end;
    v_final date := case when instr(p_data_final, '/') > 0 then str_to_date(p_data_final, '%d/%m/%Y') else date(p_data_final) end;
  begin
    select l.codigo_conta, l.descricao_conta, l.nivel, l.tipo, to_char(l.data, 'dd/mm/yyyy') data, l.historico, l.docto,
           l.docto_entrada, l.valor, l.filial, l.saldo, l.setor
      from (select p.codigo codigo_conta, p.titulo descricao_conta, cast(nvl(p.nivel, 1) as signed) nivel,
                   decode(p.receita_despesa, 'R', 0, 1) tipo, null data, null historico, null docto, null docto_entrada,
                   0 valor, null filial, null saldo, p.setor, f_1097_caminho(p.empresa, p.codigo) caminho
              from cust_plano_contas p
             where p.empresa = p_empresa and (P_FILTRA_CONTA is null or p.codigo = P_FILTRA_CONTA)
            union all
            select e.codigo_conta, e.descricao_conta, e.nivel, e.tipo, e.data, e.historico, e.docto, e.docto_entrada,
                   e.valor, e.filial, e.saldo, e.setor, e.caminho
              from (select v.*, decode(nvl(p_tipo_data_filtrar, 1), 1, v.vencto, 2, v.emissao, 3, v.data_sistema,
                                       4, v.emissao, 5, v.data_custo, v.data_baixa) data
                      from v_1097_lancamentos v) e
             where e.empresa = p_empresa and (p_filial_escolhida = -1 or e.filial = p_filial_escolhida)
               and (P_FILTRA_CONTA is null or e.codigo_conta = P_FILTRA_CONTA)
               and (p_fornecedor is null or upper(e.historico) like concat('%', upper(p_fornecedor), '%'))
               and (nvl(p_situacao, -1) = -1 or (p_situacao = 0 and e.saldo = e.valor_titulo) or (p_situacao = 10 and e.saldo = 0)
                    or (p_situacao = 11 and e.saldo > 0 and e.saldo < e.valor_titulo) or (p_situacao = 12 and e.saldo > 0))
               and date(e.data) between v_inicial and v_final) l
     order by l.tipo, l.caminho, l.data is not null, l.data, l.docto;
  end;
  procedure p_1097_agrupador(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial date,
    p_data_final date, p_conta number, p_tipo_data_filtrar number, p_fornecedor varchar2, p_situacao number,
    p_grupo_empresa number) as
  begin
    select l.codigo_conta, l.descricao_conta, l.nivel, l.tipo, l.valor
      from (select p.codigo codigo_conta, p.titulo descricao_conta, cast(nvl(p.nivel, 1) as signed) nivel,
                   decode(p.receita_despesa, 'R', 0, 1) tipo, 0 valor, f_1097_caminho(p.empresa, p.codigo) caminho, 0 ordem
              from cust_plano_contas p
             where p.empresa = p_empresa
            union all
            select e.codigo_conta, e.descricao_conta, e.nivel, e.tipo, sum(e.valor), e.caminho, 1
              from (select v.*, decode(nvl(p_tipo_data_filtrar, 1), 1, v.vencto, 2, v.emissao, 3, v.data_sistema,
                                       4, v.emissao, 5, v.data_custo, v.data_baixa) data
                      from v_1097_lancamentos v) e
             where e.empresa = p_empresa and (p_filial_escolhida = -1 or e.filial = p_filial_escolhida)
               and (p_fornecedor is null or upper(e.historico) like concat('%', upper(p_fornecedor), '%'))
               and (nvl(p_situacao, -1) = -1 or (p_situacao = 0 and e.saldo = e.valor_titulo) or (p_situacao = 10 and e.saldo = 0)
                    or (p_situacao = 11 and e.saldo > 0 and e.saldo < e.valor_titulo) or (p_situacao = 12 and e.saldo > 0))
               and date(e.data) between p_data_inicial and p_data_final
             group by e.codigo_conta, e.descricao_conta, e.nivel, e.tipo, e.caminho) l
     order by l.tipo, l.caminho, l.ordem;
  end;
  procedure p_gera_1097_sintetico(p_empresa number, p_filial number, p_filial_escolhida number, p_data_inicial date,
    p_data_final date, p_conta number, p_tipo_data_filtrar number, p_tipo_despesa varchar2, p_grupo_empresa number,
    p_fornecedor varchar2) as
  begin
    delete from temp_rel_1097 where empresa = p_empresa;
    insert into temp_rel_1097 (empresa, nivel_1, nivel_2, nivel_3, codigo_conta, descricao, tipo, valor_1, valor_2, valor_3,
                               valor_4, valor_5, valor_6, valor_7, valor_8, valor_9, valor_10, valor_11, valor_12)
    select e.empresa, nvl(substr(e.caminho, 1, 10) + 0, 0), nvl(substr(e.caminho, 12, 10) + 0, 0),
           nvl(substr(e.caminho, 23, 10) + 0, 0), e.codigo_conta, e.descricao_conta, e.tipo,
           sum(case when e.mes = 1 then e.valor else 0 end), sum(case when e.mes = 2 then e.valor else 0 end),
           sum(case when e.mes = 3 then e.valor else 0 end), sum(case when e.mes = 4 then e.valor else 0 end),
           sum(case when e.mes = 5 then e.valor else 0 end), sum(case when e.mes = 6 then e.valor else 0 end),
           sum(case when e.mes = 7 then e.valor else 0 end), sum(case when e.mes = 8 then e.valor else 0 end),
           sum(case when e.mes = 9 then e.valor else 0 end), sum(case when e.mes = 10 then e.valor else 0 end),
           sum(case when e.mes = 11 then e.valor else 0 end), sum(case when e.mes = 12 then e.valor else 0 end)
      from (select l.*, period_diff(date_format(l.data, '%Y%m'), date_format(p_data_inicial, '%Y%m')) + 1 mes
              from (select v.*, decode(nvl(p_tipo_data_filtrar, 1), 1, v.vencto, 2, v.emissao, 3, v.data_sistema, 4, v.emissao,
                                       5, v.data_custo, v.data_baixa) data
                      from v_1097_lancamentos v
                     where v.empresa = p_empresa and (p_filial_escolhida = -1 or v.filial = p_filial_escolhida)
                       and (p_fornecedor is null or upper(v.historico) like concat('%', upper(p_fornecedor), '%'))) l
             where date(l.data) between p_data_inicial and p_data_final) e
     group by e.empresa, e.caminho, e.codigo_conta, e.descricao_conta, e.tipo;
  end;
  -- 043es2: relatorio_gerencial_1.
  procedure relatorio_gerencial_1(p_empresa number, p_filial number, p_cliente number, p_fornecedor number,
                                  p_representante number, p_data_ini date, p_data_fin date) as
  begin
    select extract(day from m.data) dia, sum(m.valor_fatura) valor_fatura, sum(m.valor_pedidos) valor_pedidos,
           sum(m.valor_compras) valor_compras, sum(m.valor_pagamentos) valor_pagamentos,
           sum(m.valor_recebimentos) valor_recebimentos, sum(m.valor_servicos) valor_servicos
      from (select trunc(n.emissao) data, nvl(n.valor_nota, 0) valor_fatura, 0 valor_pedidos, 0 valor_compras,
                   0 valor_pagamentos, 0 valor_recebimentos, 0 valor_servicos
              from coml_nota n
             where n.empresa = p_empresa and (p_filial = -1 or n.filial = p_filial) and n.entrada_saida = 'S'
               and nvl(n.situacao, 0) <> 1 and (p_cliente = -1 or n.cliente = p_cliente)
               and (p_representante = -1 or n.repres = p_representante)
               and n.emissao >= p_data_ini and n.emissao < p_data_fin + interval 1 day
            union all
            select trunc(p.emissao), 0, nvl(p.valor, 0), 0, 0, 0, 0
              from coml_pedido p
             where p.empresa = p_empresa and (p_filial = -1 or p.filial = p_filial) and nvl(p.situacao, '0') <> '1'
               and (p_cliente = -1 or p.cliente = p_cliente) and (p_representante = -1 or p.repres = p_representante)
               and p.emissao >= p_data_ini and p.emissao < p_data_fin + interval 1 day
            union all
            select trunc(f.data_movto), 0, 0, decode(f.tipo_operacao, 'E', nvl(f.valor_contabil, 0), 0), 0, 0,
                   decode(f.tipo_operacao, 'S', nvl(f.valor_contabil, 0), 0)
              from fisc_entrada_saida f
             where f.empresa = p_empresa and (p_filial = -1 or f.filial = p_filial)
               and ((f.tipo_operacao = 'E' and (p_fornecedor = -1 or f.emitente = p_fornecedor))
                 or (f.tipo_operacao = 'S' and f.cfop_servico is not null and (p_cliente = -1 or f.destinatario = p_cliente)))
               and f.data_movto >= p_data_ini and f.data_movto < p_data_fin + interval 1 day
            union all
            select trunc(g.data_baixa), 0, 0, 0, nvl(g.valor_pago, 0), 0, 0
              from cpag_titulo_pagto g
             where g.empresa = p_empresa and (p_filial = -1 or g.filial = p_filial)
               and (p_fornecedor = -1 or g.fornecedor = p_fornecedor)
               and g.data_baixa >= p_data_ini and g.data_baixa < p_data_fin + interval 1 day
            union all
            select trunc(r.data_baixa), 0, 0, 0, 0, nvl(r.valor_pago, 0), 0
              from crec_titulo_pagto r
             where r.empresa = p_empresa and (p_filial = -1 or r.filial = p_filial)
               and (p_cliente = -1 or r.cliente = p_cliente) and (p_representante = -1 or r.repres = p_representante)
               and r.data_baixa >= p_data_ini and r.data_baixa < p_data_fin + interval 1 day) m
     group by m.data
     order by m.data;
  end;
  -- 043cr
  procedure p_valida_cpf_cnpj(p_empresa number, p_filial number, p_cpf_cnpj varchar2, p_codigo varchar2,
    p_insc_estadual varchar2, p_mensagem out varchar2, p_erro out varchar2) as
    v_outro number;
  begin
    p_erro := 'N';
    p_mensagem := null;
    if not p_cpf_cnpj regexp '^([0-9]{11}|[0-9]{14})$' then
      p_erro := 'S';
      p_mensagem := 'Informe o CPF (11 dígitos) ou o CNPJ (14 dígitos), só os números';
    elsif length(p_cpf_cnpj) = 11 and (f_sist_digito_modulo11(substr(p_cpf_cnpj, 1, 9), 11) <> substr(p_cpf_cnpj, 10, 1)
          or f_sist_digito_modulo11(substr(p_cpf_cnpj, 1, 10), 11) <> substr(p_cpf_cnpj, 11, 1)) then
      p_erro := 'S';
      p_mensagem := 'CPF inválido';
    elsif length(p_cpf_cnpj) = 14 and (f_sist_digito_modulo11(substr(p_cpf_cnpj, 1, 12), 9) <> substr(p_cpf_cnpj, 13, 1)
          or f_sist_digito_modulo11(substr(p_cpf_cnpj, 1, 13), 9) <> substr(p_cpf_cnpj, 14, 1)) then
      p_erro := 'S';
      p_mensagem := 'CNPJ inválido';
    else
      select min(codigo) into v_outro from sist_correntista
       where cpf_cnpj = p_cpf_cnpj and (p_codigo is null or codigo <> p_codigo)
         and nvl(insc_estadual, '-') = nvl(p_insc_estadual, '-');
      if v_outro is not null then
        p_erro := 'S';
        p_mensagem := 'CPF/CNPJ já cadastrado no correntista ' || v_outro;
      end if;
    end if;
  end;
  -- 043cr
  procedure p_valida_insc_estadual(p_empresa number, p_filial number, p_insc_estadual varchar2,
    out_insc_estadual out varchar2, p_mensagem out varchar2, p_erro out varchar2, p_cidade number) as
    v_inscricao varchar2(20) := upper(regexp_replace(p_insc_estadual, '[-./ ]', ''));
    v_estado varchar2(10);
  begin
    p_erro := 'N';
    p_mensagem := null;
    out_insc_estadual := v_inscricao;
    if v_inscricao <> 'ISENTO' and not v_inscricao regexp '^[0-9]{8,14}$' then
      select max(b.sigla) into v_estado from sist_cidade a, sist_estado b where a.codigo = p_cidade and a.estado = b.codigo;
      p_erro := 'S';
      p_mensagem := 'Inscrição estadual inválida' || case when v_estado is not null then ' para ' || v_estado end
        || ': informe ISENTO ou de 8 a 14 dígitos';
    end if;
  end;
  -- 046v2
  procedure codigo_barras_ean(p_empresa number, p_filial number, p_codigo_barras out varchar2, p_mensagem out varchar2) as
    v_base varchar2(12);
    v_soma number := 0;
  begin
    p_mensagem := null;
    select lpad(nvl(max(cast(substr(codigo_barra, 1, 12) as decimal(12))), 789000000000) + 1, 12, '0') into v_base
      from admm_grupo where empresa = p_empresa and codigo_barra regexp '^[0-9]{13}$';
    for i in 1 .. 12 loop
      v_soma := v_soma + cast(substr(v_base, i, 1) as decimal(1)) * case when mod(i, 2) = 0 then 3 else 1 end;
    end loop;
    p_codigo_barras := v_base || mod(10 - mod(v_soma, 10), 10);
  end;
end;
/

create table sist_usuario_parametro (
  codigo number(10) not null primary key,
  descricao varchar2(200)
)
/

create table sist_solrotec_modulos (
  cnpj_contrato varchar2(14) not null,
  modulo number(10) not null,
  primary key (cnpj_contrato, modulo)
)
/

create table coml_agenda_evvanor (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(10) not null,
  data_base date,
  data_para_compra date,
  cliente number(10),
  grupo_produto varchar2(10),
  repres number(10),
  desc_segmento varchar2(100),
  ultimo_pedido number(10),
  ultima_compra date,
  ultimo_prazo varchar2(60),
  ultima_qtde number(15,3),
  ultimo_preco number(15,4),
  frete varchar2(60),
  caminhao varchar2(60),
  vencto_cadastro date,
  potencial number(15,3),
  consumo number(15,3),
  mes_ano_1 varchar2(10),
  mes_ano_2 varchar2(10),
  mes_ano_3 varchar2(10),
  mes_ano_4 varchar2(10),
  mes_ano_5 varchar2(10),
  mes_ano_6 varchar2(10),
  mes_ano_1_valor number(15,3),
  mes_ano_2_valor number(15,3),
  mes_ano_3_valor number(15,3),
  mes_ano_4_valor number(15,3),
  mes_ano_5_valor number(15,3),
  mes_ano_6_valor number(15,3),
  nome_preposto varchar2(100),
  login number(10),
  primary key (empresa, filial, codigo)
)
/

create table coml_agenda_evvanor_informe (
  empresa number(5) not null,
  filial number(5) not null,
  codigo_agenda number(10) not null,
  informe varchar2(4000),
  data date,
  login number(10)
)
/

create table sac_email (
  id number(10) not null primary key,
  remetente varchar2(200),
  destinatario varchar2(200),
  data_envio date,
  data_receb date,
  mensagem clob,
  status number(1),
  sac number(10),
  empresa number(5),
  filial number(5),
  assunto varchar2(500)
)
/

create table sac_email_anexos (
  id number(10) not null primary key,
  id_email number(10),
  nome varchar2(300),
  caminho varchar2(500)
)
/

-- A profile typed in Form0001 is saved without a code: it takes the next one.
create or replace trigger tgi_sist_perfil before insert on sist_perfil for each row
declare
  v_codigo number;
begin
  if :new.codigo is null then
    select nvl(max(codigo), 0) + 1 into v_codigo from sist_perfil;
    :new.codigo := v_codigo;
  end if;
end;
/

-- Copies profile p_perfil_modelo (its programs, parameters and companies) into a new profile,
-- whose code comes back in p_perfil_criado.
create or replace procedure P_INSERE_PERFIL(p_perfil_modelo number, p_perfil_criado out number) as
begin
  select nvl(max(codigo), 0) + 1 into p_perfil_criado from sist_perfil;
  insert into sist_perfil (codigo, descricao, data_criacao, tipo_liberacao, empresa, filial, permite_chat,
                           inativa_correntista, possui_privilegios)
  select p_perfil_criado, descricao, sysdate, tipo_liberacao, empresa, filial, permite_chat,
         inativa_correntista, possui_privilegios
    from sist_perfil where codigo = p_perfil_modelo;
  insert into sist_perfil_programas (perfil, programa, data_permissao, login)
  select p_perfil_criado, programa, sysdate, login from sist_perfil_programas where perfil = p_perfil_modelo;
  insert into sist_perfil_parametros (perfil, parametro, valor)
  select p_perfil_criado, parametro, valor from sist_perfil_parametros where perfil = p_perfil_modelo;
  insert into sist_perfil_empresas (perfil, empresa, filial)
  select p_perfil_criado, empresa, filial from sist_perfil_empresas where perfil = p_perfil_modelo;
end;
/

-- Cities with their state, as Form1791's city combo lists them.
create or replace view v_sist_cidade_estado as
select c.codigo, c.descricao || ' - ' || e.sigla descricao
  from sist_cidade c left join sist_estado e on e.codigo = c.estado
/

-- p_controle 1 adds a holiday (its code comes back in p_codigo_out), 2 changes holiday
-- p_codigo_in. p_tipo is the text of the type combo ("Unico", "Anual"): its first letter is kept.
create or replace procedure P_GRAVA_SIST_FERIADO_CALEND(p_controle number, p_codigo_in number, p_descricao varchar2,
    p_data varchar2, p_tipo varchar2, p_cidade number, p_codigo_out out number) as
begin
  if p_controle = 1 then
    select nvl(max(codigo), 0) + 1 into p_codigo_out from sist_feriado_calendario;
    insert into sist_feriado_calendario (codigo, descricao, data, tipo_feriado, cidade)
    values (p_codigo_out, p_descricao, to_date(p_data, 'DD/MM/YYYY'), substr(p_tipo, 1, 1), p_cidade);
  else
    p_codigo_out := p_codigo_in;
    update sist_feriado_calendario
       set descricao = p_descricao, data = to_date(p_data, 'DD/MM/YYYY'), tipo_feriado = substr(p_tipo, 1, 1),
           cidade = p_cidade
     where codigo = p_codigo_in;
  end if;
end;
/

create or replace procedure P_EXCLUI_SIST_FERIADO_CALEND(p_codigo_in number) as
begin
  delete from sist_feriado_calendario where codigo = p_codigo_in;
end;
/

create or replace view v_coml_agenda_evvanor as
select a.empresa, a.filial, a.codigo, a.data_base, a.data_para_compra data_agenda, a.grupo_produto,
       g.nome descricao_grupo, a.cliente, c.nome nome_cliente, c.nome_fantasia, ci.descricao cidade_cliente,
       c.pessoa_contato, c.fone, a.repres, r.nome nome_repres, a.desc_segmento, a.ultimo_pedido,
       a.ultima_compra, a.ultimo_prazo, a.ultima_qtde, a.ultimo_preco, a.frete, a.caminhao, a.vencto_cadastro,
       a.potencial, a.consumo, a.mes_ano_1_valor, a.mes_ano_2_valor, a.mes_ano_3_valor, a.mes_ano_4_valor,
       a.mes_ano_5_valor, a.mes_ano_6_valor,
       (select group_concat(to_char(i.data, 'DD/MM/YYYY') || ' ' || i.informe order by i.data separator '\n')
          from coml_agenda_evvanor_informe i
         where i.empresa = a.empresa and i.filial = a.filial and i.codigo_agenda = a.codigo) informacao,
       cast(null as varchar2(4000)) adicionar_informacao, a.nome_preposto
  from coml_agenda_evvanor a
  left join v_coml_cliente c on c.codigo = a.cliente
  left join sist_cidade ci on ci.codigo = c.cidade
  left join admm_grupo g on g.empresa = a.empresa and g.codigo = a.grupo_produto
  left join v_coml_repres r on r.codigo = a.repres
/

-- The mailbox belongs to schema CONSULTI, by whose name FormSACEmail writes it.
create database if not exists consulti
/

execute immediate concat('create or replace view consulti.sac_email as select * from ', database(), '.sac_email')
/

create table sist_sequencias_filial (
  empresa number(5) not null,
  filial number(5) not null,
  crec_titulo number(10) default 1,
  primary key (empresa, filial)
)
/

create table coml_multi_plano (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  venda_minima number(15,2) default 0,
  primary key (empresa, filial, codigo)
)
/

create table coml_multi_plano_nivel (
  empresa number(5) not null,
  filial number(5) not null,
  plano number(10) not null,
  nivel number(3) not null,
  perc_comissao number(7,4),
  primary key (empresa, filial, plano, nivel)
)
/

create table coml_multi_plano_competencia (
  empresa number(5) not null,
  filial number(5) not null,
  repres number(10) not null,
  competencia date not null,
  plano number(10),
  valor_vendas number(15,2),
  titulo_gerado varchar2(1) default 'N',
  primary key (empresa, filial, repres, competencia)
)
/

create table coml_multi_plano_comissao (
  empresa number(5) not null,
  filial number(5) not null,
  repres number(10) not null,
  titulo varchar2(100) not null,
  competencia date not null,
  nivel number(3) not null,
  plano number(10),
  pedido number(10),
  filial_pedido number(5),
  emissao_titulo date,
  data_baixa date,
  valor_recebido number(15,2),
  valor_base number(15,2),
  perc_comissao number(7,4),
  valor_comissao number(15,2),
  gerar_titulo varchar2(1) default 'N',
  titulo_comissao varchar2(100),
  titulo_comissao_gerado varchar2(1) default 'N',
  primary key (empresa, filial, repres, titulo, competencia, nivel)
)
/

-- The plans of a month: each representative's sales (receivables issued in the month) pick the
-- plan with the highest minimum reached. 4: the month is already calculated.
create or replace procedure P_COML_MULTI_PONTO_COMPETENCIA(p_empresa number, p_filial number, p_competencia varchar2, p_retorno out number) as
  v_competencia date := to_date(p_competencia, 'DD/MM/YYYY');
  v_existe number;
begin
  select count(*) into v_existe from coml_multi_plano_competencia
   where empresa = p_empresa and filial = p_filial and competencia = v_competencia;
  if v_existe > 0 then
    p_retorno := 4;
    return;
  end if;
  for v in (select repres, sum(valor) total from crec_titulo
             where empresa = p_empresa and filial = p_filial and repres is not null
               and emissao >= v_competencia and emissao < v_competencia + interval 1 month
               and data_cancto is null
             group by repres) loop
    insert into coml_multi_plano_competencia (empresa, filial, repres, competencia, plano, valor_vendas, titulo_gerado)
    select p_empresa, p_filial, v.repres, v_competencia, codigo, v.total, 'N'
      from coml_multi_plano
     where empresa = p_empresa and filial = p_filial and venda_minima <= v.total
     order by venda_minima desc
     limit 1;
  end loop;
  p_retorno := 0;
end;
/

-- The commissions of a month: each payment settled in the month pays its seller (level 1) and the
-- supervisors above (levels 2, 3, ...) the percentage of their level in the plan each reached
-- that month. 2: the month is already calculated and must be reopened first.
create or replace procedure P_COML_MULTI_PONTO_COMISSAO(p_empresa number, p_filial number, p_competencia varchar2, p_retorno out number) as
  v_competencia date := to_date(p_competencia, 'DD/MM/YYYY');
  v_existe number;
  v_repres number;
  v_nivel number;
  v_plano number;
  v_perc number;
begin
  select count(*) into v_existe from coml_multi_plano_comissao
   where empresa = p_empresa and filial = p_filial and competencia = v_competencia;
  if v_existe > 0 then
    p_retorno := 2;
    return;
  end if;
  for t in (select c.titulo, c.repres, c.pedido, c.emissao, max(a.data_baixa) data_baixa,
                   sum(a.valor_titulo) valor_recebido, sum(nvl(a.base_comissao, a.valor_titulo)) valor_base
              from crec_titulo_pagto a, crec_titulo c
             where a.empresa = p_empresa and a.filial = p_filial
               and a.data_baixa >= v_competencia and a.data_baixa < v_competencia + interval 1 month
               and c.empresa = a.empresa and c.filial = a.filial and c.titulo = a.titulo and c.repres is not null
             group by c.titulo, c.repres, c.pedido, c.emissao) loop
    v_repres := t.repres;
    v_nivel := 1;
    while v_repres is not null and v_nivel <= 10 loop
      select max(plano) into v_plano from coml_multi_plano_competencia
       where empresa = p_empresa and filial = p_filial and repres = v_repres and competencia = v_competencia;
      select max(perc_comissao) into v_perc from coml_multi_plano_nivel
       where empresa = p_empresa and filial = p_filial and plano = v_plano and nivel = v_nivel;
      if v_perc is not null then
        insert into coml_multi_plano_comissao (empresa, filial, repres, titulo, competencia, nivel, plano, pedido, filial_pedido,
               emissao_titulo, data_baixa, valor_recebido, valor_base, perc_comissao, valor_comissao)
        values (p_empresa, p_filial, v_repres, t.titulo, v_competencia, v_nivel, v_plano, t.pedido, p_filial,
               t.emissao, t.data_baixa, t.valor_recebido, t.valor_base, v_perc, round(t.valor_base * v_perc * 0.01, 2));
      end if;
      select max(supervisor) into v_repres from coml_repres where codigo = v_repres;
      v_nivel := v_nivel + 1;
    end loop;
  end loop;
  p_retorno := 0;
end;
/

-- The payables of the commissions marked gerar_titulo: one per representative, numbered
-- 'COM' || the branch's sequence, due on p_vencimento, with the commission rows and the plan
-- month marked as billed.
create or replace procedure P_COML_MULTI_PLANO_TIT_COM(p_empresa number, p_filial number, p_competencia varchar2, p_vencimento varchar2, p_retorno out number) as
  v_competencia date := to_date(p_competencia, 'DD/MM/YYYY');
  v_seq number;
  v_titulo varchar2(100);
begin
  for r in (select repres, sum(valor_comissao) valor from coml_multi_plano_comissao
             where empresa = p_empresa and filial = p_filial and competencia = v_competencia
               and gerar_titulo = 'S' and titulo_comissao_gerado = 'N'
             group by repres) loop
    insert ignore into sist_sequencias_filial (empresa, filial, crec_titulo) values (p_empresa, p_filial, 1);
    select crec_titulo into v_seq from sist_sequencias_filial where empresa = p_empresa and filial = p_filial for update;
    update sist_sequencias_filial set crec_titulo = crec_titulo + 1 where empresa = p_empresa and filial = p_filial;
    v_titulo := 'COM' || v_seq;
    insert into cpag_titulo (empresa, filial, titulo, situacao, emissao, fornecedor, vencto, valor, saldo, cobranca,
           moeda, titulo_padrao, tipo_titulo, obs, total_nota)
    values (p_empresa, p_filial, v_titulo, 0, sysdate, r.repres, to_date(p_vencimento, 'DD/MM/YYYY'), r.valor, r.valor, 1,
           1, v_seq, 1, 'Comissao da competencia ' || to_char(v_competencia, 'MM/YYYY'), r.valor);
    update coml_multi_plano_comissao set titulo_comissao = v_titulo, titulo_comissao_gerado = 'S', gerar_titulo = 'N'
     where empresa = p_empresa and filial = p_filial and competencia = v_competencia and repres = r.repres
       and gerar_titulo = 'S' and titulo_comissao_gerado = 'N';
    update coml_multi_plano_competencia set titulo_gerado = 'S'
     where empresa = p_empresa and filial = p_filial and competencia = v_competencia and repres = r.repres;
  end loop;
  p_retorno := 0;
end;
/

create table crec_cheque (
  empresa number(10) not null,
  filial number(10) not null,
  codigo number(10) not null,
  cheque varchar2(20),
  banco number(5),
  agencia varchar2(10),
  conta varchar2(20),
  vencto date,
  valor number(15,2),
  correntista number(10),
  cliente number(10),
  situacao number(2),
  primary key (empresa, filial, codigo)
)
/

create table cpag_titulo_movto (
  empresa number(5) not null,
  filial number(5) not null,
  titulo varchar2(100) not null,
  data date,
  login number(10),
  movto varchar2(400)
)
/

create table cpag_credito (
  empresa number(5) not null,
  filial number(5) not null,
  fornecedor number(10) not null,
  codigo number(10),
  valor number(15,2),
  saldo number(15,2)
)
/

create table cpag_titulo_custo_contabil (
  empresa number(5) not null,
  filial number(5) not null,
  titulo varchar2(100) not null,
  conta_contabil varchar2(100),
  conta_custo varchar2(100),
  valor_custo number(15,2)
)
/

create table crec_cheque_titulo_pago (
  empresa number(5) not null,
  filial number(5) not null,
  codigo_cheque number(10) not null,
  filial_titulo number(5),
  titulo varchar2(100)
)
/

create table crec_tipo_baixa (
  codigo number(5) not null,
  descricao varchar2(100),
  contabiliza varchar2(1),
  movto_banco varchar2(1),
  primary key (codigo)
)
/

create table cont_area_funcional (
  empresa number(5) not null,
  area_funcional number(10) not null,
  descricao varchar2(100),
  primary key (empresa, area_funcional)
)
/

create table cust_rateio (
  empresa number(5) not null,
  codigo number(10) not null,
  descricao varchar2(100),
  receita_despesa varchar2(1),
  primary key (empresa, codigo)
)
/

create table cust_rateio_contas (
  empresa number(5) not null,
  rateio number(10) not null,
  conta varchar2(100) not null,
  percentual number(7,4)
)
/

-- The factor that turns a value in a currency into reais on a date: 1 for the real (currency
-- 0 or 1, or none) and for a currency without a quotation.
create or replace function f_sist_moeda_valor(p_moeda number, p_data date) return number as
begin
  return 1;
end;
/

-- Cancels a payable title (p_cancelar 2) or every open title of the same standard title (1):
-- situation 20, the balance taken to zero, the date, reason and user kept, a line of history.
create or replace procedure p_cpag_cancela_titulo(p_empresa number, p_filial number, p_motivo_cancto varchar2,
                                                  p_login number, p_titulo varchar2, p_cancelar number) as
  v_padrao varchar2(100);
begin
  select titulo_padrao into v_padrao from cpag_titulo
   where empresa = p_empresa and filial = p_filial and titulo = p_titulo;
  insert into cpag_titulo_movto (empresa, filial, titulo, data, login, movto)
  select empresa, filial, titulo, sysdate, p_login, 'Cancelamento: ' || p_motivo_cancto
    from cpag_titulo
   where empresa = p_empresa and filial = p_filial
     and (titulo = p_titulo or (p_cancelar = 1 and titulo_padrao = v_padrao and situacao < 20 and saldo = valor));
  update cpag_titulo
     set situacao = 20, saldo = 0, data_cancto = sysdate, motivo_cancto = p_motivo_cancto, login_alteracao = p_login
   where empresa = p_empresa and filial = p_filial
     and (titulo = p_titulo or (p_cancelar = 1 and titulo_padrao = v_padrao and situacao < 20 and saldo = valor));
end;
/

create table sist_tabelas_relatorio (
  codigo number(10) not null,
  descricao varchar2(100),
  "sql" varchar2(4000),
  valor_default varchar2(200),
  primary key (codigo)
)
/

create table crec_cartao (
  empresa number(5) not null,
  filial number(5) not null,
  codigo number(10) not null,
  data date,
  data_prevista date,
  tipo varchar2(1),
  cliente number(10),
  titulo varchar2(20),
  pedido number(10),
  nota_fiscal number(10),
  valor_pagto number(15,2),
  valor_taxa number(15,2),
  data_credito date,
  conta number(10),
  filial_conta number(5),
  primary key (empresa, filial, codigo)
)
/

-- The value an account holds for one field of its bank's layout.
create or replace function f_cont_valor_campo_layout(p_empresa number, p_filial number, p_conta number, p_campo varchar2) return varchar2 as
  v varchar2(200);
begin
  select max(valor) into v
    from cont_banco_layout
   where empresa = p_empresa and filial = p_filial and conta = p_conta and campo = p_campo;
  return v;
end;
/

-- Keeps an account's value of a layout field; a value longer than the field is refused with a message.
create or replace procedure p_cont_grava_banco_layout(p_empresa number, p_filial number, p_conta number, p_campo varchar2,
  p_valor varchar2, p_tamanho number, p_tipo_conteudo varchar2, p_descricao varchar2, p_mensagem_erro out varchar2) as
begin
  p_mensagem_erro := null;
  if p_tamanho is not null and length(p_valor) > p_tamanho then
    p_mensagem_erro := 'O campo ' || p_descricao || ' aceita no máximo ' || p_tamanho || ' caracteres';
    return;
  end if;
  delete from cont_banco_layout where empresa = p_empresa and filial = p_filial and conta = p_conta and campo = p_campo;
  if p_valor is not null then
    insert into cont_banco_layout (empresa, filial, conta, campo, valor) values (p_empresa, p_filial, p_conta, p_campo, p_valor);
  end if;
end;
/

create table coml_pedido_titulo (
  empresa number(10) not null,
  filial number(10) not null,
  pedido number(10) not null,
  parcela number(3) not null,
  condicao_pagto number(5),
  vencto date,
  valor_titulo number(15,2),
  titulo varchar2(100),
  situacao number(2) default 0,
  primary key (empresa, filial, pedido, parcela)
)
/

create table sist_usuario_credenciada (
  usuario number(10) not null,
  credenciada number(10) not null,
  primary key (usuario, credenciada)
)
/

create table coml_conveniada (
  codigo number(10) not null,
  tipo_cobranca varchar2(1),
  dia_fechamento number(2),
  dia_vencimento number(2),
  tolerancia_atraso number(3) default 0,
  primary key (codigo)
)
/

create table coml_card_associado (
  codigo number(10) not null,
  conveniada number(10) not null,
  limite number(15,2),
  parcelas number(3),
  situacao varchar2(1) default 'T',
  spc varchar2(1) default 'N',
  vencimento number(2),
  primary key (codigo)
)
/

create table coml_card_cartao (
  codigo number(16) not null,
  cliente number(10) not null,
  nome_dependente varchar2(100),
  senha varchar2(20),
  situacao number(5),
  data_ativacao date,
  primary key (codigo)
)
/

create table coml_card_regra_cartao (
  codigo number(5) not null,
  descricao varchar2(60),
  bloqueia varchar2(1) default 'N',
  mensagem_venda varchar2(200),
  primary key (codigo)
)
/

create table coml_conveniada_restricao (
  conveniada number(10) not null,
  ramo_atividade number(5) not null,
  nr_parcelas number(3) default 0,
  bloqueado varchar2(1) default 'N',
  observacao varchar2(500),
  primary key (conveniada, ramo_atividade)
)
/

create table sist_credenciada_restricao (
  conveniada number(10) not null,
  credenciada number(10) not null,
  data_restricao date,
  observacao varchar2(500),
  primary key (conveniada, credenciada)
)
/

create or replace view v_coml_conveniada as
select a.*, b.nome, b.cpf_cnpj, b.bloqueado, b.baixa
  from coml_conveniada a, sist_correntista b
 where a.codigo = b.codigo
/

-- Associates and dependants with their cards.
create or replace view v_coml_cliente_dependente as
select b.nome nome_associado, k.nome_dependente, b.cpf_cnpj, k.codigo nro_cartao, a.conveniada,
       nvl(b.bloqueado, 'N') bloqueado, a.codigo, a.limite, a.parcelas, a.situacao, a.spc, a.vencimento
  from coml_card_associado a
  join sist_correntista b on b.codigo = a.codigo
  left join coml_card_cartao k on k.cliente = a.codigo
/

-- Units of an order's product already scanned with their lots.
create or replace function f_coml_pedido_lote(p_empresa number, p_filial number, p_pedido number, p_produto varchar2) return number as
  v number;
begin
  select count(*) into v from coml_pedido_lote
   where empresa = p_empresa and filial = p_filial and pedido = p_pedido and produto = p_produto;
  return v;
end;
/

-- The credit a client uses: the balance of its open receivables (of every branch when p_filial is
-- null).
create or replace function f_coml_credito_utilizado(p_empresa number, p_filial number, p_cliente number) return number as
  v number;
begin
  select nvl(sum(saldo), 0) into v from crec_titulo
   where empresa = p_empresa and (p_filial is null or filial = p_filial) and cliente = p_cliente
     and situacao <> 20 and saldo > 0;
  return v;
end;
/

create or replace view v_sist_correntista as
select * from sist_correntista
/

-- What an associate owes on the crediário: the balance of its open titles.
create or replace function f_coml_credito_crediario(p_empresa number, p_filial number, p_cliente number) return number as
  v number;
begin
  select nvl(sum(saldo), 0) into v from crec_titulo
   where empresa = p_empresa and (p_filial is null or filial = p_filial) and cliente = p_cliente
     and situacao in (0, 11);
  return v;
end;
/

-- What an associate has bought on the card and its conveniada has not been billed for yet.
create or replace function f_coml_credito_conveniada(p_empresa number, p_filial number, p_cliente number) return number as
  v number;
begin
  select nvl(sum(t.valor_titulo), 0) into v
    from coml_pedido p, coml_pedido_titulo t
   where p.empresa = p_empresa and (p_filial is null or p.filial = p_filial) and p.cliente = p_cliente
     and p.situacao <> 1 and t.empresa = p.empresa and t.filial = p.filial and t.pedido = p.pedido
     and t.situacao = 0 and t.titulo is null;
  return v;
end;
/

-- Records a card sale: the order of the credenciada and its instalments, one a month from the
-- first due date, each the value split in whole cents, the last taking the cents left over.
create or replace procedure P_COML_PEDIDO_CARD(p_empresa number, p_filial number, p_pedido varchar2,
    p_tipo_pedido number, p_emissao varchar2, p_situacao number, p_cartao number, p_codigo_cliente varchar2,
    p_repres number, p_forma_pagto number, p_parcelas number, p_vencto_primeira varchar2,
    p_total_pedido number, p_valor_pedido number, p_obs varchar2, p_usuario number,
    p_credenciada number, p_conveniada number) as
  v_parcela number(15,2) := (p_total_pedido * 100 div p_parcelas) * 0.01;
begin
  insert into coml_pedido (empresa, filial, pedido, cliente, repres, emissao, situacao, obs, condicao_pagto,
                           data_sistema, usuario_ultima_atualizacao, nr_cartao, valor, credenciada, tipo_venda)
  values (p_empresa, p_filial, p_pedido, p_codigo_cliente, p_repres, to_date(p_emissao, 'DD/MM/YYYY'), p_situacao,
          p_obs, p_forma_pagto, sysdate, p_usuario, p_cartao, p_valor_pedido, p_credenciada,
          decode(p_tipo_pedido, 3, 'O', 5, 'B', 4, 'C', 6, 'F', 20, 'D', 'P'));
  for i in 1 .. p_parcelas loop
    insert into coml_pedido_titulo (empresa, filial, pedido, parcela, condicao_pagto, vencto, valor_titulo, situacao)
    values (p_empresa, p_filial, p_pedido, i, p_forma_pagto,
            add_months(to_date(p_vencto_primeira, 'DD/MM/YYYY'), i - 1),
            case when i = p_parcelas then p_total_pedido - v_parcela * (p_parcelas - 1) else v_parcela end, 0);
  end loop;
end;
/

-- The receivables of the card sales whose conveniada bills each associate (crediário): one title
-- an instalment, for those that have none yet.
create or replace procedure P_COML_GERA_TITULO_CARD as
begin
  insert into crec_titulo (empresa, filial, titulo, emissao, vencto, valor, saldo, pedido, cliente, repres, situacao, login, moeda)
  select p.empresa, p.filial, p.pedido || '/' || t.parcela, p.emissao, t.vencto, t.valor_titulo, t.valor_titulo,
         p.pedido, p.cliente, p.repres, 0, p.usuario_ultima_atualizacao, nvl(p.moeda, 1)
    from coml_pedido p, coml_pedido_titulo t, coml_card_associado a, coml_conveniada c
   where t.empresa = p.empresa and t.filial = p.filial and t.pedido = p.pedido
     and p.nr_cartao is not null and p.situacao = 0
     and a.codigo = p.cliente and c.codigo = a.conveniada and c.tipo_cobranca = 'C'
     and not exists (select 1 from crec_titulo x
                      where x.empresa = p.empresa and x.filial = p.filial and x.titulo = p.pedido || '/' || t.parcela);
end;
/

-- Service orders (OS) with their service items, for the OS reports of 2407 and 2584: one row per
-- service of an order, with its type, technician, client and invoice.
create or replace view v_coml_chamada_os as
select c.empresa, c.filial, c.codigo os, c.data_abertura emissao, c.cliente, cli.nome nome_cliente,
       c.tipo, t.descricao tipo_os, c.situacao, c.tecnico codigo_tecnico, o.nome tecnico,
       s.produto servico, p.desc_produto, p.grupo, p.sub_grupo, p.familia_produto familia,
       s.qtde horas_faturadas, s.valor_item valor_faturamento, n.nota_fiscal
  from coml_chamada c
  join coml_chamada_servico s on s.empresa = c.empresa and s.filial = c.filial and s.chamada = c.codigo
  join v_enge_produto_cadastro p on p.empresa = s.empresa and p.produto = s.produto
  left join v_coml_cliente cli on cli.codigo = c.cliente
  left join coml_chamada_tipo t on t.codigo = c.tipo
  left join enge_operador o on o.codigo = c.tecnico
  left join coml_nota n on n.empresa = c.empresa and n.filial = c.filial and cast(n.pedido as char) = c.pedido
/

create table crec_titulo_tipo (
  codigo number(10) not null,
  nome varchar2(100),
  primary key (codigo)
)
/

create table crec_titulo_movto (
  empresa number(5) not null,
  filial number(5) not null,
  titulo varchar2(100) not null,
  data date,
  login number(10),
  movto varchar2(400)
)
/

create table crec_credito (
  empresa number(5) not null,
  filial number(5) not null,
  cliente number(10) not null,
  codigo number(10),
  valor number(15,2),
  saldo number(15,2),
  data date,
  produto varchar2(100),
  dias_validade number(5),
  qtde number(15,4),
  qtde_utilizada number(15,4)
)
/

create table crec_titulo_custo_contabil (
  empresa number(5) not null,
  filial number(5) not null,
  titulo varchar2(100) not null,
  conta_contabil varchar2(100),
  conta_custo varchar2(100),
  valor_custo number(15,2)
)
/

create table crec_titulo_conta_custo (
  empresa number(5) not null,
  filial number(5) not null,
  titulo varchar2(100) not null,
  conta_custo number(10) not null,
  percentual number(7,2),
  titulo_padrao varchar2(100),
  login number(10),
  primary key (empresa, filial, titulo, conta_custo)
)
/

-- Cancels the title, or with p_cancelar = 1 every open instalment of its titulo_padrao, noting it
-- in the title's movements.
create or replace procedure p_crec_cancela_titulo(p_empresa number, p_filial number, p_motivo_cancto varchar2,
                                                  p_login number, p_titulo varchar2, p_cancelar number) as
  v_padrao varchar2(100);
begin
  select titulo_padrao into v_padrao from crec_titulo
   where empresa = p_empresa and filial = p_filial and titulo = p_titulo;
  insert into crec_titulo_movto (empresa, filial, titulo, data, login, movto)
  select empresa, filial, titulo, sysdate, p_login, 'Cancelamento: ' || p_motivo_cancto
    from crec_titulo
   where empresa = p_empresa and filial = p_filial
     and (titulo = p_titulo or (p_cancelar = 1 and titulo_padrao = v_padrao and situacao < 20 and saldo = valor));
  update crec_titulo
     set situacao = 20, saldo = 0, data_cancto = sysdate, motivo_cancto = p_motivo_cancto, login_alteracao = p_login
   where empresa = p_empresa and filial = p_filial
     and (titulo = p_titulo or (p_cancelar = 1 and titulo_padrao = v_padrao and situacao < 20 and saldo = valor));
end;
/

-- Reverses the payment of the title made on p_data_baixa with p_valor_pago: the payment goes, its
-- amount returns to the balance and the reversal is noted in the title's movements.
create or replace procedure p_crec_estorna_pagto(p_empresa number, p_filial number, p_titulo varchar2, p_tipo_baixa number,
                                                 p_login varchar2, p_motivo_estorno varchar2, p_data_baixa date, p_valor_pago number,
                                                 p_mensagem_cheque out varchar2, p_mensagem out varchar2, p_codigo_erro out number,
                                                 p_data_estorno date, p_lote_baixa number) as
  v_pago number;
begin
  p_mensagem_cheque := null;
  p_mensagem := null;
  p_codigo_erro := 0;
  select sum(valor_pago) into v_pago from crec_titulo_pagto
   where empresa = p_empresa and filial = p_filial and titulo = p_titulo
     and trunc(data_baixa) = trunc(p_data_baixa) and round(valor_pago, 2) = round(p_valor_pago, 2)
     and nvl(lote_baixa, 0) = nvl(p_lote_baixa, 0);
  if v_pago is null then
    p_mensagem := 'Pagamento não encontrado para estorno';
    p_codigo_erro := 1;
    return;
  end if;
  delete from crec_titulo_pagto
   where empresa = p_empresa and filial = p_filial and titulo = p_titulo
     and trunc(data_baixa) = trunc(p_data_baixa) and round(valor_pago, 2) = round(p_valor_pago, 2)
     and nvl(lote_baixa, 0) = nvl(p_lote_baixa, 0);
  update crec_titulo
     set saldo = least(valor, nvl(saldo, 0) + v_pago),
         situacao = case when nvl(saldo, 0) + v_pago >= valor then 0 else 11 end,
         login_alteracao = p_login
   where empresa = p_empresa and filial = p_filial and titulo = p_titulo;
  insert into crec_titulo_movto (empresa, filial, titulo, data, login, movto)
  values (p_empresa, p_filial, p_titulo, sysdate, p_login,
          'Estorno em ' || to_char(p_data_estorno, 'dd/mm/yyyy') || ' do pagamento de ' || to_char(p_data_baixa, 'dd/mm/yyyy') || ': ' || v_pago);
end;
/

-- The NFS-e issued for an invoice. This schema keeps no NFS-e of any invoice, so there is none.
create or replace function f_retorna_nfse(p_empresa number, p_filial number, p_nota_fiscal number, p_serie varchar2) return varchar2 as
begin
  return null;
end;
/

create or replace function f_esto_qtde_estoque(p_empresa number, p_filial number, p_produto varchar2, p_estoque number) return number as
  v number;
begin
  select nvl(sum(qtde), 0) into v from esto_estoque
   where empresa = p_empresa and filial = p_filial and produto = p_produto
     and (p_estoque is null or estoque = p_estoque);
  return v;
end;
/

-- A product's cost price in a branch: the last price it was bought for.
create or replace function f_cust_preco_custo(p_empresa number, p_filial number, p_produto varchar2) return number as
  v number;
begin
  select max(preco_ult_compra) into v from esto_estoque
   where empresa = p_empresa and filial = p_filial and produto = p_produto;
  return nvl(v, 0);
end;
/

-- The items of the purchase receipts, with their receipt's note, date, supplier and state.
create or replace view v_admm_aviso as
select a.empresa, a.filial, a.aviso, b.item item_compra, a.docto_entrada, a.serie, a.data_entrada, a.fornecedor,
       a.situacao, b.produto, b.qtde, b.preco_unitario, b.valor_total valor_item
  from admm_aviso a
  join admm_aviso_itens b on b.empresa = a.empresa and b.filial = a.filial and b.aviso = a.aviso
/

-- Gives the destination product every similar product of the origin that it lacks.
create or replace procedure p_enge_copia_produto_similar(p_empresa number, p_produto_origem varchar2, p_produto_destino varchar2) as
begin
  insert into enge_produto_similar (empresa, produto, similar, qualidade, comentario)
  select a.empresa, p_produto_destino, a.similar, a.qualidade, a.comentario
    from enge_produto_similar a
   where a.empresa = p_empresa and a.produto = p_produto_origem and a.similar <> p_produto_destino
     and not exists (select 1 from enge_produto_similar b
                      where b.empresa = a.empresa and b.produto = p_produto_destino and b.similar = a.similar);
end;
/

create table coml_contrato_lancamento (
  empresa number(5) not null,
  filial number(5) not null,
  contrato number(10) not null,
  lancamento number(10) not null,
  pedido number(10),
  proposta number(10),
  emissao date,
  tipo_registro varchar2(1),
  cliente_fatura number(10),
  tipo_despesa varchar2(100),
  fixo_variavel varchar2(1),
  valor number(15,2),
  valor_pago number(15,2),
  data_pagamento date,
  primary key (empresa, filial, contrato, lancamento)
)
/

create table esto_historico (
  data date,
  historico varchar2(4000)
)
/

-- Writes a line of the stock history.
create or replace procedure p_esto_historico(p_historico varchar2) as
begin
  insert into esto_historico (data, historico) values (sysdate, p_historico);
end;
/

-- The owner schema of the tables on the Oracle server: its order table is this database's.
create database if not exists solrotec
/

begin
  execute immediate concat('create or replace view solrotec.coml_pedido as select * from ', database(), '.coml_pedido');
end;
/

-- 043 FormAnaliseFinanceira (294): receipts and payments in one view, one row per payment and
-- cost account of its title (a title split across cost accounts shares its payment by percentage).

create or replace view v_analise_financeira as
select a.empresa, a.filial, a.data_baixa data_pagto, a.titulo, b.cliente correntista, a.historico,
       coalesce(a.valor_pago, 0) * coalesce(w.percentual, 100) * 0.01 valor_receber, 0 valor_pagar,
       a.conta, b.nota_fiscal, b.serie, b.pedido, w.conta_custo, z.titulo desc_conta_custo
  from crec_titulo_pagto a
  join crec_titulo b on b.empresa = a.empresa and b.filial = a.filial and b.titulo = a.titulo
  left join crec_titulo_conta_custo w on w.empresa = a.empresa and w.filial = a.filial and w.titulo = a.titulo
  left join cust_plano_contas z on z.empresa = w.empresa and z.codigo = w.conta_custo
union all
select a.empresa, a.filial, a.data_baixa, a.titulo, b.fornecedor, a.historico,
       0, coalesce(a.valor_pago, 0) * coalesce(w.percentual, 100) * 0.01,
       a.conta, b.nota_fiscal, b.serie, b.ordem_compra, w.conta_custo, z.titulo
  from cpag_titulo_pagto a
  join cpag_titulo b on b.empresa = a.empresa and b.filial = a.filial and b.titulo = a.titulo
  left join cpag_titulo_conta_custo w on w.empresa = a.empresa and w.filial = a.filial and w.titulo = a.titulo
  left join cust_plano_contas z on z.empresa = w.empresa and z.codigo = w.conta_custo
/

create table rhum_cargo (
  codigo number(10) primary key,
  descricao varchar2(200),
  cbo varchar2(10)
)
/

create table rhum_funcionario (
  empresa number(10) not null,
  filial number(10) not null,
  matricula number(10) not null,
  nome varchar2(200),
  data_admissao date,
  data_demissao date,
  cargo number(10),
  cidade number(10),
  mae varchar2(100),
  endereco varchar2(100),
  numero varchar2(10),
  complemento varchar2(40),
  cep varchar2(10),
  fone varchar2(20),
  pis varchar2(20),
  carteira_trabalho varchar2(10),
  serie_carteira varchar2(10),
  uf_ctps varchar2(2),
  cpf varchar2(14),
  sexo varchar2(1),
  grau_instrucao varchar2(2),
  data_nascimento date,
  horas_semanais number(5,2),
  salario_base number(15,2),
  banco number(5),
  agencia number(6),
  digito_agencia varchar2(2),
  primary key (empresa, filial, matricula)
)
/

create table rhum_eventos (
  empresa number(10) not null,
  filial number(10) not null,
  codigo number(10) not null,
  descricao varchar2(200),
  primary key (empresa, filial, codigo)
)
/

create table rhum_folha (
  empresa number(10) not null,
  filial number(10) not null,
  funcionario number(10) not null,
  data date not null,
  primary key (empresa, filial, funcionario, data)
)
/

create table rhum_folha_eventos (
  empresa number(10) not null,
  filial number(10) not null,
  funcionario number(10) not null,
  data date not null,
  evento number(10) not null,
  referencia number(15,2),
  vencimento number(15,2),
  desconto number(15,2),
  primary key (empresa, filial, funcionario, data, evento)
)
/

create or replace view v_rhum_funcionario as select * from rhum_funcionario
/

create table temp_rel_1097 (
  empresa number(10) not null,
  nivel_1 number,
  nivel_2 number,
  nivel_3 number,
  codigo_conta number,
  descricao varchar2(100),
  tipo number(1),
  valor_1 number,
  valor_2 number,
  valor_3 number,
  valor_4 number,
  valor_5 number,
  valor_6 number,
  valor_7 number,
  valor_8 number,
  valor_9 number,
  valor_10 number,
  valor_11 number,
  valor_12 number
)
/

-- 043cx2: a cost account's place in the plan: its code and its parents', each in ten digits, from
-- level 1 down ('0000000001.0000000011'), so that an order by it lists the plan as a tree.
create or replace function f_1097_caminho(p_empresa number, p_codigo number) return varchar2 as
  v_caminho varchar2(200) := lpad(p_codigo, 10, '0');
  v_pai number := p_codigo;
begin
  for i in 1 .. 5 loop
    select max(conta_pai) into v_pai from cust_plano_contas where empresa = p_empresa and codigo = v_pai;
    exit when v_pai is null;
    v_caminho := concat(lpad(v_pai, 10, '0'), '.', v_caminho);
  end loop;
  return v_caminho;
end;
/

-- 043cx2: the entries of 1097: receivables as revenue (tipo 0, account 0) and payables as expense
-- (tipo 1) split over their cost accounts (account 0 when they have none), with the dates each
-- can be filtered by; cancelled titles are left out.
create or replace view v_1097_lancamentos as
select t.empresa, t.filial, 0 codigo_conta, 'Receitas sem conta de custo' descricao_conta, 1 nivel, 0 tipo,
       c.nome historico, t.titulo docto, t.nota_fiscal docto_entrada, t.valor, t.valor valor_titulo, t.saldo,
       null setor, '0000000000' caminho, t.vencto, t.emissao, t.data_sistema, t.data_custo, t.data_baixa
  from crec_titulo t join v_coml_cliente c on c.codigo = t.cliente
 where t.data_cancto is null
union all
select t.empresa, t.filial, nvl(cc.conta_custo, 0), nvl(p.titulo, 'Despesas sem conta de custo'), cast(nvl(p.nivel, 1) as signed), 1,
       f.nome, t.titulo, t.nota_fiscal, t.valor * nvl(cc.percentual, 100) * 0.01, t.valor, t.saldo, p.setor,
       case when cc.conta_custo is null then '0000000000' else f_1097_caminho(t.empresa, cc.conta_custo) end,
       t.vencto, t.emissao, t.data_sistema, t.data_custo,
       (select max(b.data_baixa) from cpag_titulo_pagto b where b.empresa = t.empresa and b.filial = t.filial and b.titulo = t.titulo)
  from cpag_titulo t join v_cpag_fornecedor f on f.codigo = t.fornecedor
  left join cpag_titulo_conta_custo cc on cc.empresa = t.empresa and cc.filial = t.filial and cc.titulo = t.titulo
  left join cust_plano_contas p on p.empresa = t.empresa and p.codigo = cc.conta_custo
 where t.data_cancto is null
/

-- 043cx2: the settlements of payables by cost account and bank account (1097's financial tab).
create or replace view v_despesas_baixa as
select b.empresa, b.filial, nvl(cc.conta_custo, 0) codigo_conta, nvl(p.titulo, 'Despesas sem conta de custo') descricao_conta,
       b.conta, b.data_baixa, b.valor_pago * nvl(cc.percentual, 100) * 0.01 valor_baixa
  from cpag_titulo_pagto b
  left join cpag_titulo_conta_custo cc on cc.empresa = b.empresa and cc.filial = b.filial and cc.titulo = b.titulo
  left join cust_plano_contas p on p.empresa = b.empresa and p.codigo = cc.conta_custo
/

-- 043cx2: the settlements of receivables by bank account (1097's financial tab).
create or replace view v_receitas_baixa as
select b.empresa, b.filial, 0 codigo_conta, 'Receitas sem conta de custo' descricao_conta, b.conta, b.data_baixa,
       b.valor_pago valor_baixa
  from crec_titulo_pagto b
/
