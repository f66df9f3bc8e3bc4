/*
 * Models a list of table orders: Rootobject reports success, a count and Datum entries, each with
 * date, table number, waiter and Item lines. Each Item may carry Option add-ons with their own
 * code, quantity and price. Belvebex with a capital B is a different namespace from belvebex,
 * since C# names are case-sensitive.
 */
namespace Belvebex
{
    class pedido_oimenu
    {
        public class Rootobject
        {
            public bool success { get; set; }
            public Datum[] data { get; set; }
            public int count { get; set; }
        }

        public class Datum
        {
            public string id { get; set; }
            public string date { get; set; }
            public int table { get; set; }
            /// <summary>
            /// card and extra_fields are typed object, so they hold any value and must be cast or
            /// inspected before use.
            /// </summary>
            public object card { get; set; }
            public string waiter { get; set; }
            public Item[] items { get; set; }
        }

        public class Item
        {
            public string id { get; set; }
            public string code { get; set; }
            public string name { get; set; }
            public int quantity { get; set; }
            public string price { get; set; }
            public Option[] options { get; set; }
            public string[] notes { get; set; }
            public object extra_fields { get; set; }
        }

        public class Option
        {
            public string id { get; set; }
            public string option_id { get; set; }
            public string code { get; set; }
            public string name { get; set; }
            public int quantity { get; set; }
            public string price { get; set; }
            public object[] notes { get; set; }
            public object extra_fields { get; set; }
        }

    }
}
