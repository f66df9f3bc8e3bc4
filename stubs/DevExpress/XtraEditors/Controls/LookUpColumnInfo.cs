// Stand-in for DevExpress.XtraEditors.Controls.LookUpColumnInfo: a column of a look-up editor's
// list, kept as set; the stand-in list shows the display member.
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Controls
{
    public class LookUpColumnInfo
    {
        public LookUpColumnInfo(string fieldName, string caption)
        {
            FieldName = fieldName;
            Caption = caption;
        }

        public LookUpColumnInfo(string fieldName, int width, string caption) : this(fieldName, caption)
        {
            Width = width;
        }

        public LookUpColumnInfo(string fieldName, string caption, int width, FormatType formatType, string formatString, bool visible, HorzAlignment alignment)
            : this(fieldName, width, caption)
        {
            FormatType = formatType;
            FormatString = formatString;
            Visible = visible;
            Alignment = alignment;
        }

        /// <summary>
        /// Read-only here and set only through the constructors, unlike DevExpress, where these
        /// properties can be set after construction.
        /// </summary>
        public string FieldName { get; }
        public string Caption { get; }
        public int Width { get; }
        public FormatType FormatType { get; }
        public string FormatString { get; }
        public bool Visible { get; } = true;
        public HorzAlignment Alignment { get; }
    }
}
