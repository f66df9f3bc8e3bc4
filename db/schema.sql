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
  ativo varchar2(1) default 'S'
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

create or replace package pkgBELVEBEX as
  -- The fields of a program and whether the screen shows them (cur_campos: campo, campo_label, mostrar).
  procedure TAB_PROGRAMAS_CAMPOS(p_programa number);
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
