/*
 * Holds one romaneio's identifiers, description, weight and volume, all as strings and set through
 * the constructor. Nothing here parses or checks the values.
 */
using System;
using ClasseBelvebex;

namespace _02263.Model
{
    public class RomaneioModel
    {
        
        /// <summary>
        /// Arguments are stored exactly as given, with no trimming and no null check.
        /// </summary>
        public RomaneioModel( string _empresa, string _filial, string _romaneio, string _descricao, string _peso, string _volume)
        {      
            empresa = _empresa;
            filial = _filial;
            romaneio = _romaneio;
            descricao = _descricao;
            peso = _peso;
            volume = _volume;            
            
        }

        #region Propriedades

        public String empresa
        {
            get;
            set;
        }


        public String filial
        {
            get;
            set;
        }

        public String romaneio
        {
            get;
            set;
        }

        public String descricao
        {
            get;
            set;
        }

        /// <summary>
        /// Held as text, so a caller must parse it before using it in any arithmetic.
        /// </summary>
        public String peso
        {
            get;
            set;
        }

        public String volume
        {
            get;
            set;
        }

        #endregion

    }
}
