// Stand-in for System.Data.OracleClient.OracleDataAdapter: the framework's DbDataAdapter over the
// stand-in's commands.
using System.Data.Common;

namespace System.Data.OracleClient
{
    public sealed class OracleDataAdapter : DbDataAdapter, IDbDataAdapter, ICloneable
    {
        public OracleDataAdapter() { }

        public OracleDataAdapter(OracleCommand selectCommand)
        {
            SelectCommand = selectCommand;
        }

        public OracleDataAdapter(string selectCommandText, OracleConnection selectConnection)
        {
            SelectCommand = new OracleCommand(selectCommandText, selectConnection);
        }

        public OracleDataAdapter(string selectCommandText, string selectConnectionString)
        {
            SelectCommand = new OracleCommand(selectCommandText, new OracleConnection(selectConnectionString));
        }

        public new OracleCommand SelectCommand
        {
            get => (OracleCommand)base.SelectCommand;
            set => base.SelectCommand = value;
        }

        public new OracleCommand InsertCommand
        {
            get => (OracleCommand)base.InsertCommand;
            set => base.InsertCommand = value;
        }

        public new OracleCommand UpdateCommand
        {
            get => (OracleCommand)base.UpdateCommand;
            set => base.UpdateCommand = value;
        }

        public new OracleCommand DeleteCommand
        {
            get => (OracleCommand)base.DeleteCommand;
            set => base.DeleteCommand = value;
        }

        public event OracleRowUpdatingEventHandler RowUpdating;

        public event OracleRowUpdatedEventHandler RowUpdated;

        protected override RowUpdatingEventArgs CreateRowUpdatingEvent(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping) =>
            new OracleRowUpdatingEventArgs(dataRow, command, statementType, tableMapping);

        protected override RowUpdatedEventArgs CreateRowUpdatedEvent(DataRow dataRow, IDbCommand command, StatementType statementType, DataTableMapping tableMapping) =>
            new OracleRowUpdatedEventArgs(dataRow, command, statementType, tableMapping);

        protected override void OnRowUpdating(RowUpdatingEventArgs value) => RowUpdating?.Invoke(this, (OracleRowUpdatingEventArgs)value);

        protected override void OnRowUpdated(RowUpdatedEventArgs value) => RowUpdated?.Invoke(this, (OracleRowUpdatedEventArgs)value);

        /// <summary>
        /// Clones only the select command: the insert, update and delete commands and the table
        /// mappings are not copied, whereas the framework adapter's clone carries them over.
        /// </summary>
        object ICloneable.Clone() => new OracleDataAdapter((OracleCommand)SelectCommand?.Clone());
    }

    public delegate void OracleRowUpdatingEventHandler(object sender, OracleRowUpdatingEventArgs e);

    public delegate void OracleRowUpdatedEventHandler(object sender, OracleRowUpdatedEventArgs e);

    public sealed class OracleRowUpdatingEventArgs : RowUpdatingEventArgs
    {
        public OracleRowUpdatingEventArgs(DataRow row, IDbCommand command, StatementType statementType, DataTableMapping tableMapping)
            : base(row, command, statementType, tableMapping) { }

        public new OracleCommand Command
        {
            get => (OracleCommand)base.Command;
            set => base.Command = value;
        }
    }

    public sealed class OracleRowUpdatedEventArgs : RowUpdatedEventArgs
    {
        public OracleRowUpdatedEventArgs(DataRow row, IDbCommand command, StatementType statementType, DataTableMapping tableMapping)
            : base(row, command, statementType, tableMapping) { }

        public new OracleCommand Command => (OracleCommand)base.Command;
    }
}
