''' <summary>
''' One pass of the web shop synchronisation: the web orders are locked and brought into the ERP
''' (items first, since they clear the order headers still pending there), then the ERP's tables
''' go to the web and the web orders take the ERP's status.
''' </summary>
Module principal

    Sub Main()
        pedidos_bloqueia()
        pedidos_itens()
        pedidos()
        estados()
        cidades()
        clientes()
        produtos()
        tabela_precos()
        limpar_tabela_precos()
        tabela_clientes()
        titulo_pagto()
        atualiza_web()
    End Sub

End Module
