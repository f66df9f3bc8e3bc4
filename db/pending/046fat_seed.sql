-- The sales CFOPs of the seed linked to the order type Pedido (0), as the CFOP register links them:
-- the store order (4615) finished with invoicing (parameter 814) takes the one of its customer's
-- state (5102 within the state, 6102 outside it).
update fisc_nat_operacao set pedido_compra = 0 where codigo in (5102, 6102);
