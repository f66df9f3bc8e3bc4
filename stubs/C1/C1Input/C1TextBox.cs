// Stand-in for C1.Win.C1Input.C1TextBox: a text box; TextDetached (text kept apart from a bound
// value) keeps what is set, as the box binds to no value here.
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.C1Input
{
    public class C1TextBox : TextBox, ISupportInitialize
    {
        public bool TextDetached { get; set; }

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
        /// CurrencyManager.EndCurrentEdit writes every bound control into its row; Mono's writes none
        /// (only the box's validation does). A text that shows the row's own value is not written back.
        /// </summary>
        protected override void OnTextChanged(System.EventArgs e)
        {
            base.OnTextChanged(e);
            foreach (Binding binding in DataBindings)
            {
                if (binding.PropertyName != "Text" || !binding.IsBinding) continue;
                try
                {
                    object row = binding.BindingManagerBase.Current;
                    PropertyDescriptor field = TypeDescriptor.GetProperties(row).Find(binding.BindingMemberInfo.BindingField, true);
                    object value = field?.GetValue(row);
                    if (field == null || (value == null || value is System.DBNull ? Text.Length == 0
                        : System.Convert.ToString(value) == Text || value.Equals(TypeDescriptor.GetConverter(field.PropertyType).ConvertFromString(Text))))
                        continue;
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
