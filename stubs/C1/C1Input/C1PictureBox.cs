// Stand-in for C1.Win.C1Input.C1PictureBox: a picture box that may show, and take back, the image
// held as bytes in a field of its data source's current row.
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;

namespace C1.Win.C1Input
{
    public class C1PictureBox : PictureBox, ISupportInitialize
    {
        private object dataSource;
        private string dataField = "";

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

        private CurrencyManager manager;

        protected override void OnBindingContextChanged(System.EventArgs e)
        {
            base.OnBindingContextChanged(e);
            Bind();
        }

        /// <summary>Follows the current row of the data source: its field's bytes are the image.</summary>
        private void Bind()
        {
            if (manager != null)
                manager.CurrentChanged -= Show;
            manager = null;
            if (dataSource != null && dataField.Length > 0 && BindingContext != null)
            {
                manager = (CurrencyManager)BindingContext[dataSource];
                manager.CurrentChanged += Show;
            }
            Show(this, System.EventArgs.Empty);
        }

        private PropertyDescriptor Field() => manager?.GetItemProperties().Find(dataField, true);

        private void Show(object sender, System.EventArgs e)
        {
            object value = manager != null && manager.Position >= 0 ? Field()?.GetValue(manager.Current) : null;
            base.Image = value is byte[] bytes && bytes.Length > 0 ? Image.FromStream(new MemoryStream(bytes)) : null;
        }

        /// <summary>The image shown; one that is set goes into the current row's field as bytes.</summary>
        public new Image Image
        {
            get => base.Image;
            set
            {
                base.Image = value;
                PropertyDescriptor column = Field();
                if (column != null && manager.Position >= 0)
                {
                    var stream = new MemoryStream();
                    value?.Save(stream, ImageFormat.Png);
                    column.SetValue(manager.Current, value == null ? (object)System.DBNull.Value : stream.ToArray());
                }
            }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
