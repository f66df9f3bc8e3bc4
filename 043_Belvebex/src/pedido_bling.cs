/*
 * Plain classes whose nesting follows the JSON of an order reply, so a deserializer can fill them
 * by key name: Rootobject holds retorno, retorno holds an array of wrappers that each carry one
 * pedido, and each pedido holds its customer, transport, installments and an array of item
 * wrappers. The classes hold no logic; reading the values is left to the code that receives a
 * Rootobject.
 */
using System;

namespace Belvebex
{
    /// <summary>
    /// The order reply of the Bling API v2 (pedido/{numero}/json and pedidos/json): retorno.pedidos,
    /// each with its pedido, customer, transport, installments and items, as buscar_pedidos_bling
    /// reads it.
    /// </summary>
    class pedido_bling
    {
        public class Rootobject
        {
            public Retorno retorno { get; set; }
        }

        public class Retorno
        {
            public Pedidos[] pedidos { get; set; }
        }

        /// <summary>
        /// Each array element wraps one object, so an order is reached as retorno.pedidos[i].pedido
        /// and an item as pedido.itens[j].item.
        /// </summary>
        public class Pedidos
        {
            public Pedido pedido { get; set; }
        }

        public class Pedido
        {
            public string numero { get; set; }
            public string numeroPedidoLoja { get; set; }
            /// <summary>
            /// Only data is typed as a date; a key absent from the reply leaves it at
            /// DateTime.MinValue and the reference properties at null.
            /// </summary>
            public DateTime data { get; set; }
            public string situacao { get; set; }
            /// <summary>
            /// Money values here and quantities under Item are kept as the reply's text, so any sum
            /// needs a parse first.
            /// </summary>
            public string desconto { get; set; }
            public string observacoes { get; set; }
            public string valorfrete { get; set; }
            public string totalprodutos { get; set; }
            public string totalvenda { get; set; }
            public Cliente cliente { get; set; }
            public Transporte transporte { get; set; }
            /// <summary>
            /// Installments are untyped; each element is whatever the deserializer builds for it.
            /// </summary>
            public object[] parcelas { get; set; }
            public Itens[] itens { get; set; }
        }

        public class Cliente
        {
            public string nome { get; set; }
            public string cnpj { get; set; }
            public string ie { get; set; }
            public string endereco { get; set; }
            public string numero { get; set; }
            public string complemento { get; set; }
            public string bairro { get; set; }
            public string cep { get; set; }
            public string cidade { get; set; }
            public string uf { get; set; }
            public string email { get; set; }
            public string celular { get; set; }
        }

        public class Transporte
        {
            public string cnpj { get; set; }
            public string tipo_frete { get; set; }
        }

        public class Itens
        {
            public Item item { get; set; }
        }

        public class Item
        {
            public string codigo { get; set; }
            public string descricao { get; set; }
            public string descricaoDetalhada { get; set; }
            public string quantidade { get; set; }
            public string valorunidade { get; set; }
        }
    }
}
