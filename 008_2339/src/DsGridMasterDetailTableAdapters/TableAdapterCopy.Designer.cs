namespace _2339.DsGridMasterDetailTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public class TableAdapterCopy : global::System.ComponentModel.Component {
        
        private global::Oracle.ManagedDataAccess.Client.OracleDataAdapter _adapter;
        
        private global::Oracle.ManagedDataAccess.Client.OracleConnection _connection;
        
        private global::Oracle.ManagedDataAccess.Client.OracleTransaction _transaction;
        
        private global::Oracle.ManagedDataAccess.Client.OracleCommand[] _commandCollection;

        private bool _clearBeforeFill;

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        public TableAdapterCopy() {
            this.ClearBeforeFill = true;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        protected internal global::Oracle.ManagedDataAccess.Client.OracleDataAdapter Adapter {
            get {
                if ((this._adapter == null)) {
                    this.InitAdapter();
                }
                return this._adapter;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        internal global::Oracle.ManagedDataAccess.Client.OracleConnection Connection {
            get {
                if ((this._connection == null)) {
                    this.InitConnection();
                }
                return this._connection;
            }

            set {
                this._connection = value;

                if ((this.Adapter.InsertCommand != null)) {
                    this.Adapter.InsertCommand.Connection = value;
                }
                if ((this.Adapter.DeleteCommand != null)) {
                    this.Adapter.DeleteCommand.Connection = value;
                }
                if ((this.Adapter.UpdateCommand != null)) {
                    this.Adapter.UpdateCommand.Connection = value;
                }
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    if ((this.CommandCollection[i] != null)) {
                        ((global::Oracle.ManagedDataAccess.Client.OracleCommand)(this.CommandCollection[i])).Connection = value;
                    }
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        internal global::Oracle.ManagedDataAccess.Client.OracleTransaction Transaction {
            get {
                return this._transaction;
            }
            set {
                this._transaction = value;
                for (int i = 0; (i < this.CommandCollection.Length); i = (i + 1)) {
                    this.CommandCollection[i].Transaction = this._transaction;
                }
                if (((this.Adapter != null) 
                            && (this.Adapter.DeleteCommand != null))) {
                    this.Adapter.DeleteCommand.Transaction = this._transaction;
                }
                if (((this.Adapter != null) 
                            && (this.Adapter.InsertCommand != null))) {
                    this.Adapter.InsertCommand.Transaction = this._transaction;
                }
                if (((this.Adapter != null) 
                            && (this.Adapter.UpdateCommand != null))) {
                    this.Adapter.UpdateCommand.Transaction = this._transaction;
                }
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        protected global::Oracle.ManagedDataAccess.Client.OracleCommand[] CommandCollection {
            get {
                if ((this._commandCollection == null)) {
                    this.InitCommandCollection();
                }
                return this._commandCollection;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        public bool ClearBeforeFill {
            get {
                return this._clearBeforeFill;
            }
            set {
                this._clearBeforeFill = value;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        private void InitAdapter() {
            this._adapter = new global::Oracle.ManagedDataAccess.Client.OracleDataAdapter();
            global::System.Data.Common.DataTableMapping tableMapping = new global::System.Data.Common.DataTableMapping();
            tableMapping.SourceTable = "Table";
            tableMapping.DataSetTable = "DataTableCopy";
            tableMapping.ColumnMappings.Add("EMPRESA", "EMPRESA");
            tableMapping.ColumnMappings.Add("FILIAL", "FILIAL");
            tableMapping.ColumnMappings.Add("PEDIDO", "PEDIDO");
            tableMapping.ColumnMappings.Add("PRODUTO", "PRODUTO");
            tableMapping.ColumnMappings.Add("DESCRICAO", "DESCRICAO");
            tableMapping.ColumnMappings.Add("QTDE", "QTDE");
            tableMapping.ColumnMappings.Add("VALOR_ITEM", "VALOR_ITEM");
            tableMapping.ColumnMappings.Add("SALDO", "SALDO");
            tableMapping.ColumnMappings.Add("RENTAB_PRODUTO", "RENTAB_PRODUTO");
            tableMapping.ColumnMappings.Add("FATURAR", "FATURAR");
            tableMapping.ColumnMappings.Add("UTILIZA_ESTOQUE", "UTILIZA_ESTOQUE");
            tableMapping.ColumnMappings.Add("VALOR_IPI", "VALOR_IPI");
            tableMapping.ColumnMappings.Add("VALOR_ICMS", "VALOR_ICMS");
            tableMapping.ColumnMappings.Add("VALOR_ISS", "VALOR_ISS");
            tableMapping.ColumnMappings.Add("PERC_IPI", "PERC_IPI");
            tableMapping.ColumnMappings.Add("PERC_ICMS", "PERC_ICMS");
            tableMapping.ColumnMappings.Add("PERC_ISS", "PERC_ISS");
            tableMapping.ColumnMappings.Add("PERC_DESCONTO", "PERC_DESCONTO");
            tableMapping.ColumnMappings.Add("PERC_COMISSAO", "PERC_COMISSAO");
            tableMapping.ColumnMappings.Add("PERC_COMISSAO_PRODUTO", "PERC_COMISSAO_PRODUTO");
            tableMapping.ColumnMappings.Add("VALOR_DESCONTO", "VALOR_DESCONTO");
            tableMapping.ColumnMappings.Add("VALOR_ORIGEM", "VALOR_ORIGEM");
            tableMapping.ColumnMappings.Add("SEQUENCIA", "SEQUENCIA");
            tableMapping.ColumnMappings.Add("QTDE_CANCELADA", "QTDE_CANCELADA");
            tableMapping.ColumnMappings.Add("TIPO_SAIDA", "TIPO_SAIDA");
            tableMapping.ColumnMappings.Add("PERC_COMISSAO_2", "PERC_COMISSAO_2");
            tableMapping.ColumnMappings.Add("VALOR_COBRADO", "VALOR_COBRADO");
            tableMapping.ColumnMappings.Add("USUARIO", "USUARIO");
            tableMapping.ColumnMappings.Add("FATURAR_TROCA", "FATURAR_TROCA");
            tableMapping.ColumnMappings.Add("FATURAR_BONIFICACAO", "FATURAR_BONIFICACAO");
            tableMapping.ColumnMappings.Add("UNIDADE_VENDA", "UNIDADE_VENDA");
            tableMapping.ColumnMappings.Add("MARCA_RESERVA", "MARCA_RESERVA");
            tableMapping.ColumnMappings.Add("BASE_COMISSAO", "BASE_COMISSAO");
            tableMapping.ColumnMappings.Add("MOVIMENTOU_ESTOQUE", "MOVIMENTOU_ESTOQUE");
            tableMapping.ColumnMappings.Add("VALOR_CUSTO", "VALOR_CUSTO");
            tableMapping.ColumnMappings.Add("PERC_ACRESCIMO", "PERC_ACRESCIMO");
            tableMapping.ColumnMappings.Add("VALOR_ACRESCIMO", "VALOR_ACRESCIMO");
            tableMapping.ColumnMappings.Add("VALOR_IMPOSTO_TRIBUT", "VALOR_IMPOSTO_TRIBUT");
            tableMapping.ColumnMappings.Add("QTDE_ENTREGUE", "QTDE_ENTREGUE");
            tableMapping.ColumnMappings.Add("QTDE_SOLICITADA", "QTDE_SOLICITADA");
            tableMapping.ColumnMappings.Add("LIBERADO", "LIBERADO");
            tableMapping.ColumnMappings.Add("PRECO_UNITARIO", "PRECO_UNITARIO");
            this._adapter.TableMappings.Add(tableMapping);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        private void InitConnection() {
            this._connection = new global::Oracle.ManagedDataAccess.Client.OracleConnection();
            this._connection.ConnectionString = global::_2339.Properties.Settings.Default.ConnectionString;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        private void InitCommandCollection() {
            this._commandCollection = new global::Oracle.ManagedDataAccess.Client.OracleCommand[2];
            this._commandCollection[0] = new global::Oracle.ManagedDataAccess.Client.OracleCommand();
            this._commandCollection[0].Connection = this.Connection;
            this._commandCollection[0].CommandText = @"SELECT EMPRESA, FILIAL, PEDIDO, PRODUTO, DESCRICAO, 
    QTDE, VALOR_ITEM, SALDO, RENTAB_PRODUTO, FATURAR, 
    UTILIZA_ESTOQUE, VALOR_IPI, VALOR_ICMS, VALOR_ISS, PERC_IPI, 
    PERC_ICMS, PERC_ISS, PERC_DESCONTO, PERC_COMISSAO, PERC_COMISSAO_PRODUTO, 
    VALOR_DESCONTO, VALOR_ORIGEM, SEQUENCIA, QTDE_CANCELADA, TIPO_SAIDA, 
    PERC_COMISSAO_2, VALOR_COBRADO, USUARIO, FATURAR_TROCA, FATURAR_BONIFICACAO, 
    UNIDADE_VENDA, MARCA_RESERVA, BASE_COMISSAO, MOVIMENTOU_ESTOQUE, VALOR_CUSTO, 
    PERC_ACRESCIMO, VALOR_ACRESCIMO, VALOR_IMPOSTO_TRIBUT, QTDE_ENTREGUE, QTDE_SOLICITADA, 
    LIBERADO, PRECO_UNITARIO FROM COML_PEDIDO_ITENS
WHERE EMPRESA = :P_EMPRESA
      AND FILIAL = :P_FILIAL
      AND PEDIDO = :P_PEDIDO
      AND PRODUTO = :P_PRODUTO";
            this._commandCollection[0].CommandType = global::System.Data.CommandType.Text;
            global::Oracle.ManagedDataAccess.Client.OracleParameter param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = ":P_EMPRESA";
            param.DbType = global::System.Data.DbType.Decimal;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Decimal;
            param.Size = 22;
            param.IsNullable = true;
            param.SourceColumn = "EMPRESA";
            this._commandCollection[0].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = ":P_FILIAL";
            param.DbType = global::System.Data.DbType.Decimal;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Decimal;
            param.Size = 22;
            param.IsNullable = true;
            param.SourceColumn = "FILIAL";
            this._commandCollection[0].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = ":P_PEDIDO";
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2;
            param.Size = 8;
            param.IsNullable = true;
            param.SourceColumn = "PEDIDO";
            this._commandCollection[0].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = ":P_PRODUTO";
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2;
            param.Size = 20;
            param.IsNullable = true;
            param.SourceColumn = "PRODUTO";
            this._commandCollection[0].Parameters.Add(param);
            this._commandCollection[1] = new global::Oracle.ManagedDataAccess.Client.OracleCommand();
            this._commandCollection[1].Connection = this.Connection;
            this._commandCollection[1].CommandText = @"INSERT INTO COML_PEDIDO_ITENS
(   EMPRESA, FILIAL, PEDIDO, PRODUTO, DESCRICAO, 
    QTDE, VALOR_ITEM, SALDO, RENTAB_PRODUTO, FATURAR, 
    UTILIZA_ESTOQUE, VALOR_IPI, VALOR_ICMS, VALOR_ISS, PERC_IPI, 
    PERC_ICMS, PERC_ISS, PERC_DESCONTO, PERC_COMISSAO, PERC_COMISSAO_PRODUTO, 
    VALOR_DESCONTO, VALOR_ORIGEM, SEQUENCIA, QTDE_CANCELADA, TIPO_SAIDA, 
    PERC_COMISSAO_2, VALOR_COBRADO, USUARIO, FATURAR_TROCA, FATURAR_BONIFICACAO, 
    UNIDADE_VENDA, MARCA_RESERVA, BASE_COMISSAO, MOVIMENTOU_ESTOQUE, VALOR_CUSTO, 
    PERC_ACRESCIMO, VALOR_ACRESCIMO, VALOR_IMPOSTO_TRIBUT, QTDE_ENTREGUE, QTDE_SOLICITADA, 
    LIBERADO, PRECO_UNITARIO, LOTE_ESTOQUE, LOTE_VALIDADE)
VALUES
(   :EMPRESA, :FILIAL, :PEDIDO, :PRODUTO, :DESCRICAO, 
    :P_QTDE, :P_QTDE * :PRECO_UNITARIO, :SALDO, :RENTAB_PRODUTO, :FATURAR, 
    :UTILIZA_ESTOQUE, :VALOR_IPI, :VALOR_ICMS, :VALOR_ISS, :PERC_IPI, 
    :PERC_ICMS, :PERC_ISS, :PERC_DESCONTO, :PERC_COMISSAO, :PERC_COMISSAO_PRODUTO, 
    :VALOR_DESCONTO, :VALOR_ORIGEM, (SELECT MAX(SEQUENCIA) +1 FROM COML_PEDIDO_ITENS WHERE EMPRESA = :EMPRESA
                                                                                     AND FILIAL = :FILIAL
                                                                                     AND PEDIDO = :PEDIDO
                                                                                     AND PRODUTO = :PRODUTO),
    :QTDE_CANCELADA, :TIPO_SAIDA, 
    :PERC_COMISSAO_2, :VALOR_COBRADO, :USUARIO, :FATURAR_TROCA, :FATURAR_BONIFICACAO, 
    :UNIDADE_VENDA, :MARCA_RESERVA, :BASE_COMISSAO, :MOVIMENTOU_ESTOQUE, :VALOR_CUSTO, 
    :PERC_ACRESCIMO, :VALOR_ACRESCIMO, :VALOR_IMPOSTO_TRIBUT, :QTDE_ENTREGUE, :QTDE_SOLICITADA, 
    :LIBERADO, :PRECO_UNITARIO, :LOTE_ESTOQUE, :LOTE_VALIDADE)";
            this._commandCollection[1].CommandType = global::System.Data.CommandType.Text;
            this._commandCollection[1].BindByName = true;
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "EMPRESA";
            param.DbType = global::System.Data.DbType.Decimal;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Decimal;
            param.IsNullable = true;
            param.SourceColumn = "EMPRESA";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "FILIAL";
            param.DbType = global::System.Data.DbType.Decimal;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Decimal;
            param.IsNullable = true;
            param.SourceColumn = "FILIAL";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PEDIDO";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "PEDIDO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PRODUTO";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "PRODUTO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "DESCRICAO";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "DESCRICAO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "P_QTDE";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "P_QTDE";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PRECO_UNITARIO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "PRECO_UNITARIO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "SALDO";
            param.DbType = global::System.Data.DbType.Decimal;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Decimal;
            param.IsNullable = true;
            param.SourceColumn = "SALDO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "RENTAB_PRODUTO";
            param.DbType = global::System.Data.DbType.Decimal;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Decimal;
            param.IsNullable = true;
            param.SourceColumn = "RENTAB_PRODUTO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "FATURAR";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "FATURAR";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "UTILIZA_ESTOQUE";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "UTILIZA_ESTOQUE";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "VALOR_IPI";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "VALOR_IPI";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "VALOR_ICMS";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "VALOR_ICMS";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "VALOR_ISS";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "VALOR_ISS";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PERC_IPI";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "PERC_IPI";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PERC_ICMS";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "PERC_ICMS";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PERC_ISS";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "PERC_ISS";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PERC_DESCONTO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "PERC_DESCONTO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PERC_COMISSAO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "PERC_COMISSAO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PERC_COMISSAO_PRODUTO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "PERC_COMISSAO_PRODUTO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "VALOR_DESCONTO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "VALOR_DESCONTO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "VALOR_ORIGEM";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "VALOR_ORIGEM";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "QTDE_CANCELADA";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "QTDE_CANCELADA";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "TIPO_SAIDA";
            param.DbType = global::System.Data.DbType.Decimal;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Decimal;
            param.IsNullable = true;
            param.SourceColumn = "TIPO_SAIDA";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PERC_COMISSAO_2";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "PERC_COMISSAO_2";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "VALOR_COBRADO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "VALOR_COBRADO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "USUARIO";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "USUARIO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "FATURAR_TROCA";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "FATURAR_TROCA";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "FATURAR_BONIFICACAO";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "FATURAR_BONIFICACAO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "UNIDADE_VENDA";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "UNIDADE_VENDA";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "MARCA_RESERVA";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "MARCA_RESERVA";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "BASE_COMISSAO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "BASE_COMISSAO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "MOVIMENTOU_ESTOQUE";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "MOVIMENTOU_ESTOQUE";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "VALOR_CUSTO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "VALOR_CUSTO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "PERC_ACRESCIMO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "PERC_ACRESCIMO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "VALOR_ACRESCIMO";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "VALOR_ACRESCIMO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "VALOR_IMPOSTO_TRIBUT";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "VALOR_IMPOSTO_TRIBUT";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "QTDE_ENTREGUE";
            param.DbType = global::System.Data.DbType.Double;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Double;
            param.IsNullable = true;
            param.SourceColumn = "QTDE_ENTREGUE";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "QTDE_SOLICITADA";
            param.DbType = global::System.Data.DbType.Decimal;
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Decimal;
            param.IsNullable = true;
            param.SourceColumn = "QTDE_SOLICITADA";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "LIBERADO";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "LIBERADO";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "LOTE_ESTOQUE";
            param.DbType = global::System.Data.DbType.AnsiString;
            param.IsNullable = true;
            param.SourceColumn = "LOTE_ESTOQUE";
            this._commandCollection[1].Parameters.Add(param);
            param = new global::Oracle.ManagedDataAccess.Client.OracleParameter();
            param.ParameterName = "LOTE_VALIDADE";
            param.OracleDbTypeEx = global::Oracle.ManagedDataAccess.Client.OracleDbType.Varchar2;
            param.IsNullable = true;
            param.SourceColumn = "LOTE_VALIDADE";
            this._commandCollection[1].Parameters.Add(param);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Fill, true)]
        public virtual int FillCopy(DsGridMasterDetail.DataTableCopyDataTable dataTable, decimal P_EMPRESA, decimal P_FILIAL, string P_PEDIDO, string P_PRODUTO) {
            this.Adapter.SelectCommand = this.CommandCollection[0];
            this.Adapter.SelectCommand.Parameters[0].Value = ((decimal)(P_EMPRESA));
            this.Adapter.SelectCommand.Parameters[1].Value = ((decimal)(P_FILIAL));
            if ((P_PEDIDO == null)) {
                throw new global::System.ArgumentNullException("P_PEDIDO");
            }
            else {
                this.Adapter.SelectCommand.Parameters[2].Value = ((string)(P_PEDIDO));
            }
            if ((P_PRODUTO == null)) {
                throw new global::System.ArgumentNullException("P_PRODUTO");
            }
            else {
                this.Adapter.SelectCommand.Parameters[3].Value = ((string)(P_PRODUTO));
            }
            if ((this.ClearBeforeFill == true)) {
                dataTable.Clear();
            }
            int returnValue = this.Adapter.Fill(dataTable);
            return returnValue;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Select, true)]
        public virtual DsGridMasterDetail.DataTableCopyDataTable GetDataCopy(decimal P_EMPRESA, decimal P_FILIAL, string P_PEDIDO, string P_PRODUTO) {
            this.Adapter.SelectCommand = this.CommandCollection[0];
            this.Adapter.SelectCommand.Parameters[0].Value = ((decimal)(P_EMPRESA));
            this.Adapter.SelectCommand.Parameters[1].Value = ((decimal)(P_FILIAL));
            if ((P_PEDIDO == null)) {
                throw new global::System.ArgumentNullException("P_PEDIDO");
            }
            else {
                this.Adapter.SelectCommand.Parameters[2].Value = ((string)(P_PEDIDO));
            }
            if ((P_PRODUTO == null)) {
                throw new global::System.ArgumentNullException("P_PRODUTO");
            }
            else {
                this.Adapter.SelectCommand.Parameters[3].Value = ((string)(P_PRODUTO));
            }
            DsGridMasterDetail.DataTableCopyDataTable dataTable = new DsGridMasterDetail.DataTableCopyDataTable();
            this.Adapter.Fill(dataTable);
            return dataTable;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, false)]
        public virtual int Insert_Itens(decimal EMPRESA, decimal FILIAL, string PEDIDO, string PRODUTO, string DESCRICAO, double P_QTDE, double PRECO_UNITARIO, decimal SALDO, decimal RENTAB_PRODUTO, string FATURAR, string UTILIZA_ESTOQUE, double VALOR_IPI, double VALOR_ICMS, double VALOR_ISS, double PERC_IPI, double PERC_ICMS, double PERC_ISS, double PERC_DESCONTO, double PERC_COMISSAO, double PERC_COMISSAO_PRODUTO, double VALOR_DESCONTO, double VALOR_ORIGEM, double QTDE_CANCELADA, decimal TIPO_SAIDA, double PERC_COMISSAO_2, double VALOR_COBRADO, string USUARIO, string FATURAR_TROCA, string FATURAR_BONIFICACAO, string UNIDADE_VENDA, string MARCA_RESERVA, double BASE_COMISSAO, string MOVIMENTOU_ESTOQUE, double VALOR_CUSTO, double PERC_ACRESCIMO, double VALOR_ACRESCIMO, double VALOR_IMPOSTO_TRIBUT, double QTDE_ENTREGUE, decimal QTDE_SOLICITADA, string LIBERADO, string LOTE_ESTOQUE, string LOTE_VALIDADE) {
            global::Oracle.ManagedDataAccess.Client.OracleCommand command = this.CommandCollection[1];
            command.Parameters[0].Value = ((decimal)(EMPRESA));
            command.Parameters[1].Value = ((decimal)(FILIAL));
            if ((PEDIDO == null)) {
                throw new global::System.ArgumentNullException("PEDIDO");
            }
            else {
                command.Parameters[2].Value = ((string)(PEDIDO));
            }
            if ((PRODUTO == null)) {
                throw new global::System.ArgumentNullException("PRODUTO");
            }
            else {
                command.Parameters[3].Value = ((string)(PRODUTO));
            }
            if ((DESCRICAO == null)) {
                throw new global::System.ArgumentNullException("DESCRICAO");
            }
            else {
                command.Parameters[4].Value = ((string)(DESCRICAO));
            }
            command.Parameters[5].Value = ((double)(P_QTDE));
            command.Parameters[6].Value = ((double)(PRECO_UNITARIO));
            command.Parameters[7].Value = ((decimal)(SALDO));
            command.Parameters[8].Value = ((decimal)(RENTAB_PRODUTO));
            if ((FATURAR == null)) {
                throw new global::System.ArgumentNullException("FATURAR");
            }
            else {
                command.Parameters[9].Value = ((string)(FATURAR));
            }
            if ((UTILIZA_ESTOQUE == null)) {
                throw new global::System.ArgumentNullException("UTILIZA_ESTOQUE");
            }
            else {
                command.Parameters[10].Value = ((string)(UTILIZA_ESTOQUE));
            }
            command.Parameters[11].Value = ((double)(VALOR_IPI));
            command.Parameters[12].Value = ((double)(VALOR_ICMS));
            command.Parameters[13].Value = ((double)(VALOR_ISS));
            command.Parameters[14].Value = ((double)(PERC_IPI));
            command.Parameters[15].Value = ((double)(PERC_ICMS));
            command.Parameters[16].Value = ((double)(PERC_ISS));
            command.Parameters[17].Value = ((double)(PERC_DESCONTO));
            command.Parameters[18].Value = ((double)(PERC_COMISSAO));
            command.Parameters[19].Value = ((double)(PERC_COMISSAO_PRODUTO));
            command.Parameters[20].Value = ((double)(VALOR_DESCONTO));
            command.Parameters[21].Value = ((double)(VALOR_ORIGEM));
            command.Parameters[22].Value = ((double)(QTDE_CANCELADA));
            command.Parameters[23].Value = ((decimal)(TIPO_SAIDA));
            command.Parameters[24].Value = ((double)(PERC_COMISSAO_2));
            command.Parameters[25].Value = ((double)(VALOR_COBRADO));
            if ((USUARIO == null)) {
                throw new global::System.ArgumentNullException("USUARIO");
            }
            else {
                command.Parameters[26].Value = ((string)(USUARIO));
            }
            if ((FATURAR_TROCA == null)) {
                throw new global::System.ArgumentNullException("FATURAR_TROCA");
            }
            else {
                command.Parameters[27].Value = ((string)(FATURAR_TROCA));
            }
            if ((FATURAR_BONIFICACAO == null)) {
                throw new global::System.ArgumentNullException("FATURAR_BONIFICACAO");
            }
            else {
                command.Parameters[28].Value = ((string)(FATURAR_BONIFICACAO));
            }
            if ((UNIDADE_VENDA == null)) {
                throw new global::System.ArgumentNullException("UNIDADE_VENDA");
            }
            else {
                command.Parameters[29].Value = ((string)(UNIDADE_VENDA));
            }
            if ((MARCA_RESERVA == null)) {
                throw new global::System.ArgumentNullException("MARCA_RESERVA");
            }
            else {
                command.Parameters[30].Value = ((string)(MARCA_RESERVA));
            }
            command.Parameters[31].Value = ((double)(BASE_COMISSAO));
            if ((MOVIMENTOU_ESTOQUE == null)) {
                throw new global::System.ArgumentNullException("MOVIMENTOU_ESTOQUE");
            }
            else {
                command.Parameters[32].Value = ((string)(MOVIMENTOU_ESTOQUE));
            }
            command.Parameters[33].Value = ((double)(VALOR_CUSTO));
            command.Parameters[34].Value = ((double)(PERC_ACRESCIMO));
            command.Parameters[35].Value = ((double)(VALOR_ACRESCIMO));
            command.Parameters[36].Value = ((double)(VALOR_IMPOSTO_TRIBUT));
            command.Parameters[37].Value = ((double)(QTDE_ENTREGUE));
            command.Parameters[38].Value = ((decimal)(QTDE_SOLICITADA));
            if ((LIBERADO == null)) {
                throw new global::System.ArgumentNullException("LIBERADO");
            }
            else {
                command.Parameters[39].Value = ((string)(LIBERADO));
            }
            if ((LOTE_ESTOQUE == null)) {
                throw new global::System.ArgumentNullException("LOTE_ESTOQUE");
            }
            else {
                command.Parameters[40].Value = ((string)(LOTE_ESTOQUE));
            }
            if ((LOTE_VALIDADE == null)) {
                throw new global::System.ArgumentNullException("LOTE_VALIDADE");
            }
            else {
                command.Parameters[41].Value = ((string)(LOTE_VALIDADE));
            }
            global::System.Data.ConnectionState previousConnectionState = command.Connection.State;
            if (((command.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                command.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = command.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    command.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}

#pragma warning restore 1591
