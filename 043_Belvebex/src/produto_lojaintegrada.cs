/*
 * Models one product record as a single flat class that Newtonsoft.Json fills by matching JSON
 * keys to property names. Nested parts the class does not type, such as grades, images, marca, pai
 * and variacoes, are declared as object. They therefore arrive as JObject, JArray or a plain value
 * and must be inspected at runtime before use.
 */
using System;
using Newtonsoft.Json;

namespace belvebex
{
    class produto_lojaintegrada
    {
        public class Rootobject
        {

            public string altura { get; set; }
            public string apelido { get; set; }
            public bool ativo { get; set; }
            public bool bloqueado { get; set; }
            public string[] categorias { get; set; }
            public DateTime data_criacao { get; set; }
            public DateTime data_modificacao { get; set; }
            public string descricao_completa { get; set; }
            public bool destaque { get; set; }
            public object[] grades { get; set; }
            public string gtin { get; set; }
            /// <summary>
            /// id is the only integer key, so a JSON null there throws. Dimensions and weight stay
            /// strings and accept null.
            /// </summary>
            public int id { get; set; }
            public string id_externo { get; set; }
            public object imagem_principal { get; set; }
            public object[] imagens { get; set; }
            public string largura { get; set; }
            public object marca { get; set; }
            public string mpn { get; set; }
            public string ncm { get; set; }
            public string nome { get; set; }
            public object pai { get; set; }
            public string peso { get; set; }
            public string profundidade { get; set; }
            public bool removido { get; set; }
            public string resource_uri { get; set; }
            public string seo { get; set; }
            public string sku { get; set; }
            public string tipo { get; set; }
            public string url { get; set; }
            public object url_video_youtube { get; set; }
            public bool usado { get; set; }
            public object[] variacoes { get; set; }
        }
    }
}
