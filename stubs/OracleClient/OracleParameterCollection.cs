// Stand-in for System.Data.OracleClient.OracleParameterCollection.
using System.Collections;
using System.Collections.Generic;
using System.Data.Common;
using System.Linq;

namespace System.Data.OracleClient
{
    public sealed class OracleParameterCollection : DbParameterCollection
    {
        private readonly List<OracleParameter> items = new List<OracleParameter>();

        public new OracleParameter this[int index]
        {
            get => items[index];
            set => items[index] = value;
        }

        public new OracleParameter this[string parameterName]
        {
            get => items[IndexOfExisting(parameterName)];
            set => items[IndexOfExisting(parameterName)] = value;
        }

        public override int Count => items.Count;

        public override object SyncRoot => ((ICollection)items).SyncRoot;

        public OracleParameter Add(OracleParameter value)
        {
            items.Add(value);
            return value;
        }

        public override int Add(object value)
        {
            // A null or a parameter already held by another collection is added without complaint,
            // unlike the Oracle client, which throws for both.
            items.Add((OracleParameter)value);
            return items.Count - 1;
        }

        public OracleParameter Add(string parameterName, object value) => Add(new OracleParameter(parameterName, value));

        public OracleParameter Add(string parameterName, OracleType dataType) => Add(new OracleParameter(parameterName, dataType));

        public OracleParameter Add(string parameterName, OracleType dataType, int size) => Add(new OracleParameter(parameterName, dataType, size));

        public OracleParameter Add(string parameterName, OracleType dataType, int size, string srcColumn) => Add(new OracleParameter(parameterName, dataType, size, srcColumn));

        public OracleParameter AddWithValue(string parameterName, object value) => Add(new OracleParameter(parameterName, value));

        public override void AddRange(Array values)
        {
            foreach (object value in values)
                Add(value);
        }

        public void AddRange(OracleParameter[] values) => items.AddRange(values);

        public override void Clear() => items.Clear();

        public override bool Contains(object value) => items.Contains(value as OracleParameter);

        public override bool Contains(string value) => IndexOf(value) >= 0;

        public override void CopyTo(Array array, int index) => ((ICollection)items).CopyTo(array, index);

        public override IEnumerator GetEnumerator() => items.GetEnumerator();

        public override int IndexOf(object value) => items.IndexOf(value as OracleParameter);

        public override int IndexOf(string parameterName)
        {
            string wanted = (parameterName ?? "").TrimStart(':', '@');
            return items.FindIndex(p => string.Equals(p.BindName, wanted, StringComparison.OrdinalIgnoreCase));
        }

        private int IndexOfExisting(string parameterName)
        {
            int index = IndexOf(parameterName);
            if (index < 0)
                throw new IndexOutOfRangeException("Invalid index " + parameterName + " for this OracleParameterCollection.");
            return index;
        }

        public override void Insert(int index, object value) => items.Insert(index, (OracleParameter)value);

        /// <summary>
        /// A parameter that is not in the list is ignored here, since List.Remove just returns
        /// false; the Oracle client throws ArgumentException instead.
        /// </summary>
        public override void Remove(object value) => items.Remove((OracleParameter)value);

        public override void RemoveAt(int index) => items.RemoveAt(index);

        public override void RemoveAt(string parameterName) => items.RemoveAt(IndexOfExisting(parameterName));

        protected override DbParameter GetParameter(int index) => items[index];

        protected override DbParameter GetParameter(string parameterName) => this[parameterName];

        protected override void SetParameter(int index, DbParameter value) => items[index] = (OracleParameter)value;

        protected override void SetParameter(string parameterName, DbParameter value) => items[IndexOfExisting(parameterName)] = (OracleParameter)value;

        internal IEnumerable<OracleParameter> All => items.AsEnumerable();
    }
}
