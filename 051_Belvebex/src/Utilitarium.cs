/*
 * Fills WinForms combo boxes from the rows of a SQL query run through the BancoDados instance or
 * from a dictionary, and leaves no item selected.
 */
using System;
using System.Collections.Generic;
using ClasseBelvebex;
using System.Windows.Forms;
using System.Data;
using System.Data.OleDb;

namespace Belvebex
{
    public class Utilitarium
    {
        private BancoDados _db;

        public Utilitarium(string connection)
        {
            _db= new BancoDados(connection);
        }

        public void CreateCombo(ComboBox cbBox, String sSql, String _display, String _value)
        {
            DataTable dt = new DataTable();
            dt.Load(_db.DataReader(sSql));
            cbBox.DataSource = dt;
            cbBox.ValueMember = _value;
            cbBox.DisplayMember = _display;
            cbBox.SelectedIndex = -1;
        }

        public void CreateCombo(ComboBox cbBox, Dictionary<string, string> dic)
        {
            // A Dictionary is not a list, so BindingSource exposes its KeyValuePair entries, whose
            // Key and Value properties are bound below.
            cbBox.DataSource = new BindingSource(dic, null);
            cbBox.DisplayMember = "Value";
            cbBox.ValueMember = "Key";
            cbBox.SelectedIndex = -1;
        }
    }
}
