DELIMITER /

-- A certificate typed in 049's certificate grid is saved without a code: it takes the product's next one.
create or replace trigger tgi_enge_produto_certificado before insert on enge_produto_certificado for each row
declare
  v_codigo number;
begin
  if :new.codigo is null then
    select nvl(max(codigo), 0) + 1 into v_codigo from enge_produto_certificado where empresa = :new.empresa and produto = :new.produto;
    :new.codigo := v_codigo;
  end if;
end;
/
