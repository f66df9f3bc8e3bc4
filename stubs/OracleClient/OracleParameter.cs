// Stand-in for System.Data.OracleClient.OracleParameter: a bind of an OracleCommand.
using System.Data.Common;

namespace System.Data.OracleClient
{
    public sealed class OracleParameter : DbParameter, ICloneable
    {
        private string name = "";
        private OracleType oracleType = OracleType.VarChar;
        private bool typeSet;
        private object value;

        public OracleParameter() { }

        public OracleParameter(string name, object value)
        {
            ParameterName = name;
            Value = value;
        }

        public OracleParameter(string name, OracleType oracleType)
        {
            ParameterName = name;
            OracleType = oracleType;
        }

        public OracleParameter(string name, OracleType oracleType, int size) : this(name, oracleType)
        {
            Size = size;
        }

        public OracleParameter(string name, OracleType oracleType, int size, string srcColumn) : this(name, oracleType, size)
        {
            SourceColumn = srcColumn;
        }

        public OracleParameter(string name, OracleType oracleType, int size, ParameterDirection direction, bool isNullable,
            byte precision, byte scale, string srcColumn, DataRowVersion srcVersion, object value) : this(name, oracleType, size, srcColumn)
        {
            Direction = direction;
            IsNullable = isNullable;
            Precision = precision;
            Scale = scale;
            SourceVersion = srcVersion;
            Value = value;
        }

        public OracleType OracleType
        {
            get => oracleType;
            set
            {
                oracleType = value;
                typeSet = true;
            }
        }

        public override DbType DbType
        {
            get
            {
                switch (oracleType)
                {
                    // Number maps to DbType.Decimal in this stub, where the Oracle client maps it
                    // to DbType.VarNumeric.
                    case OracleType.Number: return DbType.Decimal;
                    case OracleType.Int16: return DbType.Int16;
                    case OracleType.Int32: return DbType.Int32;
                    case OracleType.Double: return DbType.Double;
                    case OracleType.Float: return DbType.Single;
                    case OracleType.DateTime:
                    case OracleType.Timestamp: return DbType.DateTime;
                    case OracleType.Blob:
                    case OracleType.Raw:
                    case OracleType.LongRaw: return DbType.Binary;
                    default: return DbType.String;
                }
            }
            set
            {
                switch (value)
                {
                    case DbType.Decimal:
                    case DbType.Currency:
                    case DbType.Int64:
                    case DbType.VarNumeric: OracleType = OracleType.Number; break;
                    case DbType.Int16: OracleType = OracleType.Int16; break;
                    case DbType.Int32: OracleType = OracleType.Int32; break;
                    case DbType.Double: OracleType = OracleType.Double; break;
                    case DbType.Single: OracleType = OracleType.Float; break;
                    case DbType.Date:
                    case DbType.DateTime:
                    case DbType.DateTime2: OracleType = OracleType.DateTime; break;
                    case DbType.Binary: OracleType = OracleType.Blob; break;
                    default: OracleType = OracleType.VarChar; break;
                }
            }
        }

        public override ParameterDirection Direction { get; set; } = ParameterDirection.Input;

        public override bool IsNullable { get; set; }

        public override string ParameterName
        {
            get => name;
            set => name = value ?? "";
        }

        /// <summary>The name as it stands in the SQL after its colon.</summary>
        internal string BindName => name.TrimStart(':', '@');

        public new byte Precision { get; set; }

        public new byte Scale { get; set; }

        /// <summary>
        /// Size stays 0 until it is set here; the Oracle client instead infers a size from Value
        /// when none was set.
        /// </summary>
        public override int Size { get; set; }

        public override string SourceColumn { get; set; } = "";

        public override bool SourceColumnNullMapping { get; set; }

        public override DataRowVersion SourceVersion { get; set; } = DataRowVersion.Current;

        public override object Value
        {
            get => value;
            set
            {
                this.value = value;
                if (!typeSet && value != null && !(value is DBNull))
                    oracleType = TypeOf(value);
            }
        }

        private static OracleType TypeOf(object value)
        {
            switch (Type.GetTypeCode(value.GetType()))
            {
                case TypeCode.Byte:
                case TypeCode.SByte:
                case TypeCode.Int16:
                case TypeCode.UInt16:
                case TypeCode.Int32:
                case TypeCode.UInt32:
                case TypeCode.Int64:
                case TypeCode.UInt64:
                case TypeCode.Decimal:
                case TypeCode.Single:
                case TypeCode.Double: return OracleType.Number;
                case TypeCode.DateTime: return OracleType.DateTime;
                default:
                    if (value is byte[]) return OracleType.Blob;
                    if (value is OracleLob lob) return lob.LobType;
                    return OracleType.VarChar;
            }
        }

        public override void ResetDbType()
        {
            oracleType = OracleType.VarChar;
            typeSet = false;
        }

        public object Clone() => new OracleParameter(name, oracleType, Size, Direction, IsNullable, Precision, Scale, SourceColumn, SourceVersion, value)
        {
            SourceColumnNullMapping = SourceColumnNullMapping
        };

        public override string ToString() => name;
    }
}
