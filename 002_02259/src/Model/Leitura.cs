/*
 * Holds one reading as a plain mutable record: a date range, text identifiers and nullable integer
 * counts, all set through the constructor and open to later change.
 */
using System;

namespace _02259.Model
{
    class Leitura
    {
        /// <summary>
        /// Arguments are positional and the final date comes before the initial one, so callers
        /// must pass them in that order; both dates are non-nullable.
        /// </summary>
        public Leitura(DateTime _dtFinal, DateTime _dtInicial, int? _codigo, string _serial, string _modelo,
            int? _total, int? _mono, int? _color, int? _parimonio, string _local, string _apelido)
        {
            this.dtFinal = _dtFinal;
            this.dtInicial = _dtInicial;
            this.Codigo = _codigo;
            this.Serial = _serial;
            this.Modelo = _modelo;
            this.Total = _total;
            this.Mono = _mono;
            this.Color = _color;
            this.Patrimonio = _parimonio;
            this.Local = _local;
            this.Apelido = _apelido;
        }

        public DateTime dtFinal { get; set; }
        public DateTime dtInicial { get; set; }
        public int? Codigo { get; set; }
        public string Serial { get; set; }
        public string Modelo { get; set; }
        /// <summary>
        /// Counts are nullable, so null stays distinct from zero for readers of these values.
        /// </summary>
        public int? Total { get; set; }
        public int? Mono { get; set; }
        public int? Color { get; set; }
        /// <summary>
        /// Filled from the constructor argument named _parimonio.
        /// </summary>
        public int? Patrimonio { get; set; }
        public string Local { get; set; }
        public string Apelido { get; set; }
    }
}
