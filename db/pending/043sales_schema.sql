-- What FormSales.envia_pedidos_online reads to send each online order's state back: the branch of
-- the ERP order the online order became and that an invoice bills, and that order's number, which
-- it reads as text (ClasseBelvebex.DBRetornaValor reads strings only).
alter table coml_pedido_online add filial_pedido number(5);
alter table coml_pedido_online modify pedido_erp varchar2(20);
alter table coml_nota add filial_pedido number(5);
