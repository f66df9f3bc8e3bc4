// Stand-in for C1.Win.C1Input.C1TextBox: a text box; TextDetached (text kept apart from a bound
// value) keeps what is set, as the box binds to no value here.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1Input
{
    public class C1TextBox : TextBox, ISupportInitialize
    {
        public bool TextDetached { get; set; }

        public C1TextBox()
        {
            // The box writes its text into the bound row itself (OnTextChanged); Mono's binding
            // would also write back each text it shows, so that a row only shown is changed, and an
            // empty date shown is written as 01/01/0001 (its DateTimeConverter reads "" so).
            DataBindings.CollectionChanged += (s, e) =>
            {
                if (e.Element is Binding binding && binding.PropertyName == "Text")
                {
                    binding.DataSourceUpdateMode = DataSourceUpdateMode.Never;
                    binding.Format -= Mostra;
                    binding.Format += Mostra;
                }
            };
        }

        // Set as the binding formats the row's value for the box, until it sets the text; that text
        // shows the row and is not written back.
        private bool mostrando;
        private bool daLinha;

        private void Mostra(object sender, ConvertEventArgs e) => mostrando = true;

        public override string Text
        {
            get => base.Text;
            set
            {
                daLinha = mostrando;
                mostrando = false;
                try { base.Text = value; }
                finally { daLinha = false; }
            }
        }

        private object dataSource;
        private string dataField = "";

        /// <summary>The rows whose DataField the box shows and edits, at the current row.</summary>
        public object DataSource
        {
            get => dataSource;
            set { dataSource = value; Bind(); }
        }

        public string DataField
        {
            get => dataField;
            set { dataField = value ?? ""; Bind(); }
        }

        private void Bind()
        {
            DataBindings.Clear();
            if (dataSource != null && dataField.Length > 0)
                DataBindings.Add("Text", dataSource, dataField, true);
        }

        /// <summary>
        /// A text set by the code or the user reaches the box's bound row at once, as .NET's
        /// CurrencyManager.EndCurrentEdit writes every bound control into its row; Mono's writes none.
        /// The text the binding shows, or one that shows the row's own value, is not written back;
        /// an empty text writes no value (DBNull), as .NET's binding parses the null text.
        /// </summary>
        protected override void OnTextChanged(System.EventArgs e)
        {
            base.OnTextChanged(e);
            if (daLinha)
                return;
            foreach (Binding binding in DataBindings)
            {
                if (binding.PropertyName != "Text" || !binding.IsBinding) continue;
                try
                {
                    object row = binding.BindingManagerBase.Current;
                    PropertyDescriptor field = TypeDescriptor.GetProperties(row).Find(binding.BindingMemberInfo.BindingField, true);
                    object value = field?.GetValue(row);
                    bool vazio = value == null || value is System.DBNull;
                    if (field == null || (Text.Length == 0 ? vazio : !vazio && (System.Convert.ToString(value) == Text
                        || value.Equals(TypeDescriptor.GetConverter(field.PropertyType).ConvertFromString(Text)))))
                        continue;
                    if (Text.Length == 0)
                        field.SetValue(row, System.DBNull.Value);
                    else
                        binding.WriteValue();
                }
                catch (System.Exception)
                {
                    // A text the row's column can't take stays in the box only, as after a failed validation.
                }
            }
        }

        /// <summary>The box's value: its text.</summary>
        public object Value
        {
            get => Text;
            set => Text = System.Convert.ToString(value);
        }
        // How the box takes and shows its value, kept as set.
        public NumericInputKeyFlags NumericInputKeys { get; set; }
        public string NullText { get; set; } = "";
        public bool AcceptsEscape { get; set; }
        public bool ShowFocusRectangle { get; set; }
        public bool NumericInput { get; set; }
        public bool EmptyAsNull { get; set; }
        public bool DateTimeInput { get; set; }
        public System.Type DataType { get; set; } = typeof(string);
        public PostValidationSettings PostValidation { get; } = new PostValidationSettings();

        public class PostValidationSettings
        {
            public PostValidationTypeEnum Validation { get; set; }
        }

        public VisualStyle VisualStyle { get; set; }
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public FormatInfo EditFormat { get; } = new FormatInfo();
        public VisualStyle VisualStyleBaseStyle { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
