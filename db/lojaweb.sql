-- The web shop's database for the ERP <-> web shop sync (031_pedidoweb): MySQL in production, a second
-- database of the same MariaDB here, run in MySQL's own rules (not the ERP's Oracle mode).
DELIMITER /
SET sql_mode = ''
/

drop database if exists lojaweb1
/

create database lojaweb1
/

use lojaweb1
/

set sql_mode = 'NO_ENGINE_SUBSTITUTION'
/

create table estados (
  idestado int not null primary key,
  nm_estado varchar(100)
)
/

create table cidades (
  idcidade int not null primary key,
  nm_cidade varchar(100),
  idestado int
)
/

create table clientes (
  idcliente int not null primary key,
  tipo varchar(10),
  cnpj_cpf varchar(20),
  inscricao_estadual varchar(20),
  razao_social varchar(100),
  fantasia varchar(100),
  endereco varchar(200),
  bairro varchar(100),
  email varchar(200),
  idcidade int,
  cep varchar(10),
  fone varchar(20),
  fax varchar(20),
  celular varchar(20),
  simples varchar(1),
  numero varchar(10),
  complemento varchar(100),
  endereco_cobranca varchar(400),
  endereco_entrega varchar(400),
  repres int
)
/

create table produtos (
  idproduto varchar(30) not null primary key,
  nm_produto varchar(200),
  un varchar(10),
  class_fiscal varchar(20),
  perc_ipi decimal(15,2),
  qt_estoque decimal(15,3),
  preco_unit decimal(15,2),
  cor varchar(100),
  inativo varchar(1)
)
/

create table tabela_preco (
  idtabela int not null,
  idproduto varchar(30) not null,
  preco decimal(15,2),
  primary key (idtabela, idproduto)
)
/

create table tabela_cliente (
  idtabela int,
  idcliente int
)
/

create table crec_titulo (
  empresa int,
  filial int,
  titulo varchar(20),
  emissao date,
  vencto date,
  valor decimal(15,2),
  saldo decimal(15,2),
  cobranca int,
  nota_fiscal int,
  pedido_erp varchar(20),
  pedido_online int,
  comissao decimal(15,2),
  cliente int,
  repres_erp int,
  data_baixa date
)
/

create table situacao (
  idsituacao int not null primary key,
  nm_situacao varchar(60)
)
/

create table usuarios (
  username varchar(60) not null primary key,
  idrepresentante int
)
/

create table pedidos (
  idpedido int not null primary key,
  idempresa int,
  dt_inclusao date,
  dt_entrega date,
  idcliente int,
  idcondicao varchar(10),
  idpedido_cliente varchar(30),
  prazo_pagto varchar(60),
  idstatus int,
  obs text,
  usuario_inclusao varchar(60),
  idtipo varchar(10),
  pedido_erp varchar(20),
  obs_financ varchar(4000),
  nfe varchar(20)
)
/

create table pedidos_itens (
  iditem int not null auto_increment primary key,
  idempresa int,
  idpedido int,
  idproduto varchar(30),
  un varchar(10),
  qt decimal(15,3),
  vlr_unit decimal(15,2),
  vlr_desconto decimal(15,2),
  vlr_acrescimo decimal(15,2),
  vl_total decimal(15,2),
  dt_inclusao date,
  hora_inclusao varchar(8),
  usuario_inclusao varchar(60),
  dt_alteracao date,
  usuario_alteracao varchar(60),
  per_desc decimal(15,2)
)
/


use lojaweb1
/

insert into situacao (idsituacao, nm_situacao) values (1, 'Digitado')
/
insert into situacao (idsituacao, nm_situacao) values (2, 'Liberado')
/
insert into situacao (idsituacao, nm_situacao) values (3, 'Faturado')
/
insert into situacao (idsituacao, nm_situacao) values (4, 'Enviado')
/
insert into situacao (idsituacao, nm_situacao) values (5, 'Cancelado')
/
insert into situacao (idsituacao, nm_situacao) values (8, 'Recebido pelo ERP')
/

insert into usuarios (username, idrepresentante) values ('loja', 1)
/

insert into produtos (idproduto, nm_produto, un, class_fiscal, perc_ipi, qt_estoque, preco_unit, cor, inativo)
values ('1001', 'CANETA - AZUL - P', 'UN', '96081000', 0, 10, 0, 'AZUL', 'N')
/

insert into pedidos (idpedido, idempresa, dt_inclusao, idcliente, idcondicao, idpedido_cliente, prazo_pagto, idstatus, obs, usuario_inclusao, idtipo)
values (1, 1, current_date, 1, '1', 'PC-1', '30', 4, 'Entregar pela manhã', 'loja', '1')
/

insert into pedidos_itens (idempresa, idpedido, idproduto, un, qt, vlr_unit, vlr_desconto, vlr_acrescimo, vl_total, dt_inclusao, hora_inclusao, usuario_inclusao, per_desc)
values (1, 1, '1001', 'UN', 2, 3.5, 0, 0, 7, current_date, '08:00:00', 'loja', 0)
/
