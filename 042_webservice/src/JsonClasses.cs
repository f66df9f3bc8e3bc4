// The sales API's answers as Form1 names them (pedido.Rootobject, pedido_itens.Rootobject,
// Clientes.Rootobject, pedido.Altera_Status): the shapes of connect_db_bubble (050).
namespace pedido
{
    class Rootobject : connect_db_bubble.pedido.Rootobject { }

    class Altera_Status : connect_db_bubble.pedido.Altera_Status { }
}

namespace pedido_itens
{
    class Rootobject : connect_db_bubble.pedido_itens.Rootobject { }
}

namespace Clientes
{
    class Rootobject : connect_db_bubble.Clientes.Rootobject { }
}
