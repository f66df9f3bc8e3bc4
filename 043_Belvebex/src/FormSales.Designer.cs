using System;
using System.Windows.Forms;

namespace Belvebex
{
    public partial class FormSales : Form
    {
        /// <summary>
        /// Designer-generated layout. Every Click and Load handler wired here must exist in the
        /// other part of this partial class, or the form will not compile.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FormSales));
            this.btProdutos = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.tbProduto = new System.Windows.Forms.TextBox();
            this.btPedidos = new System.Windows.Forms.Button();
            this.tbOS = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.btOS = new System.Windows.Forms.Button();
            this.btEnviarOS = new System.Windows.Forms.Button();
            this.btBuscarOS = new System.Windows.Forms.Button();
            this.btpedidosbling = new System.Windows.Forms.Button();
            this.btClientes = new System.Windows.Forms.Button();
            this.btCidades = new System.Windows.Forms.Button();
            this.tbDiasBling = new System.Windows.Forms.TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.tbCliente = new System.Windows.Forms.TextBox();
            this.tbcontrato = new System.Windows.Forms.TextBox();
            this.label5 = new System.Windows.Forms.Label();
            this.btLojaIntegrada = new System.Windows.Forms.Button();
            this.btEnviaColeta = new System.Windows.Forms.Button();
            this.bttabelasprecos = new System.Windows.Forms.Button();
            this.bt_monetizze = new System.Windows.Forms.Button();
            this.tbRrepres = new System.Windows.Forms.TextBox();
            this.label6 = new System.Windows.Forms.Label();
            this.rtbRetorno = new System.Windows.Forms.RichTextBox();
            this.btProdutosLojaIntegrada = new System.Windows.Forms.Button();
            this.tbTabela = new System.Windows.Forms.TextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.btpedidosMagazord = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // btProdutos
            this.btProdutos.Location = new System.Drawing.Point(189, 25);
            this.btProdutos.Name = "btProdutos";
            this.btProdutos.Size = new System.Drawing.Size(90, 23);
            this.btProdutos.TabIndex = 0;
            this.btProdutos.Text = "Enviar Produto";
            this.btProdutos.UseVisualStyleBackColor = true;
            this.btProdutos.Click += new System.EventHandler(this.btProdutos_Click);
            // label1
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(12, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(44, 13);
            this.label1.TabIndex = 1;
            this.label1.Text = "Produto";
            // tbProduto
            this.tbProduto.Location = new System.Drawing.Point(12, 27);
            this.tbProduto.Name = "tbProduto";
            this.tbProduto.Size = new System.Drawing.Size(75, 20);
            this.tbProduto.TabIndex = 2;
            // btPedidos
            this.btPedidos.Location = new System.Drawing.Point(285, 185);
            this.btPedidos.Name = "btPedidos";
            this.btPedidos.Size = new System.Drawing.Size(90, 23);
            this.btPedidos.TabIndex = 3;
            this.btPedidos.Text = "Pedidos 2054";
            this.btPedidos.UseVisualStyleBackColor = true;
            this.btPedidos.Click += new System.EventHandler(this.btPedidos_Click);
            // tbOS
            this.tbOS.Location = new System.Drawing.Point(12, 78);
            this.tbOS.Name = "tbOS";
            this.tbOS.Size = new System.Drawing.Size(75, 20);
            this.tbOS.TabIndex = 6;
            // label2
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(12, 60);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(58, 13);
            this.label2.TabIndex = 5;
            this.label2.Text = "Código OS";
            // btOS
            this.btOS.Location = new System.Drawing.Point(93, 78);
            this.btOS.Name = "btOS";
            this.btOS.Size = new System.Drawing.Size(90, 23);
            this.btOS.TabIndex = 4;
            this.btOS.Text = "Consultar OS";
            this.btOS.UseVisualStyleBackColor = true;
            this.btOS.Click += new System.EventHandler(this.btOS_Click);
            // btEnviarOS
            this.btEnviarOS.Location = new System.Drawing.Point(189, 78);
            this.btEnviarOS.Name = "btEnviarOS";
            this.btEnviarOS.Size = new System.Drawing.Size(90, 23);
            this.btEnviarOS.TabIndex = 7;
            this.btEnviarOS.Text = "Enviar OS";
            this.btEnviarOS.UseVisualStyleBackColor = true;
            this.btEnviarOS.Click += new System.EventHandler(this.btEnviarOS_Click);
            // btBuscarOS
            this.btBuscarOS.Location = new System.Drawing.Point(189, 107);
            this.btBuscarOS.Name = "btBuscarOS";
            this.btBuscarOS.Size = new System.Drawing.Size(90, 23);
            this.btBuscarOS.TabIndex = 8;
            this.btBuscarOS.Text = "Buscar OS";
            this.btBuscarOS.UseVisualStyleBackColor = true;
            this.btBuscarOS.Click += new System.EventHandler(this.btBuscarOS_Click);
            // btpedidosbling
            this.btpedidosbling.Location = new System.Drawing.Point(93, 183);
            this.btpedidosbling.Name = "btpedidosbling";
            this.btpedidosbling.Size = new System.Drawing.Size(90, 23);
            this.btpedidosbling.TabIndex = 9;
            this.btpedidosbling.Text = "Pedidos Bling";
            this.btpedidosbling.UseVisualStyleBackColor = true;
            this.btpedidosbling.Click += new System.EventHandler(this.btpedidosbling_Click);
            // btClientes
            this.btClientes.Location = new System.Drawing.Point(189, 137);
            this.btClientes.Name = "btClientes";
            this.btClientes.Size = new System.Drawing.Size(90, 23);
            this.btClientes.TabIndex = 10;
            this.btClientes.Text = "Enviar Clientes";
            this.btClientes.UseVisualStyleBackColor = true;
            this.btClientes.Click += new System.EventHandler(this.btClientes_Click);
            // btCidades
            this.btCidades.Location = new System.Drawing.Point(285, 137);
            this.btCidades.Name = "btCidades";
            this.btCidades.Size = new System.Drawing.Size(90, 23);
            this.btCidades.TabIndex = 11;
            this.btCidades.Text = "Enviar Cidades";
            this.btCidades.UseVisualStyleBackColor = true;
            this.btCidades.Click += new System.EventHandler(this.btCidades_Click);
            // tbDiasBling
            this.tbDiasBling.Location = new System.Drawing.Point(12, 185);
            this.tbDiasBling.Name = "tbDiasBling";
            this.tbDiasBling.Size = new System.Drawing.Size(75, 20);
            this.tbDiasBling.TabIndex = 12;
            // label3
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(12, 169);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(54, 13);
            this.label3.TabIndex = 13;
            this.label3.Text = "Dias Bling";
            // label4
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(12, 123);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(39, 13);
            this.label4.TabIndex = 15;
            this.label4.Text = "Cliente";
            // tbCliente
            this.tbCliente.Location = new System.Drawing.Point(12, 139);
            this.tbCliente.Name = "tbCliente";
            this.tbCliente.Size = new System.Drawing.Size(75, 20);
            this.tbCliente.TabIndex = 14;
            // tbcontrato
            this.tbcontrato.Location = new System.Drawing.Point(93, 27);
            this.tbcontrato.Name = "tbcontrato";
            this.tbcontrato.Size = new System.Drawing.Size(75, 20);
            this.tbcontrato.TabIndex = 16;
            // label5
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(90, 9);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(47, 13);
            this.label5.TabIndex = 17;
            this.label5.Text = "Contrato";
            // btLojaIntegrada
            this.btLojaIntegrada.Location = new System.Drawing.Point(12, 224);
            this.btLojaIntegrada.Name = "btLojaIntegrada";
            this.btLojaIntegrada.Size = new System.Drawing.Size(139, 23);
            this.btLojaIntegrada.TabIndex = 18;
            this.btLojaIntegrada.Text = "Pedidos Loja Integrada";
            this.btLojaIntegrada.UseVisualStyleBackColor = true;
            this.btLojaIntegrada.Click += new System.EventHandler(this.btLojaIntegrada_Click);
            // btEnviaColeta
            this.btEnviaColeta.Location = new System.Drawing.Point(157, 256);
            this.btEnviaColeta.Name = "btEnviaColeta";
            this.btEnviaColeta.Size = new System.Drawing.Size(139, 23);
            this.btEnviaColeta.TabIndex = 19;
            this.btEnviaColeta.Text = "Envia Pedidos Coleta";
            this.btEnviaColeta.UseVisualStyleBackColor = true;
            this.btEnviaColeta.Click += new System.EventHandler(this.btEnviaColeta_Click);
            // bttabelasprecos
            this.bttabelasprecos.Location = new System.Drawing.Point(366, 25);
            this.bttabelasprecos.Name = "bttabelasprecos";
            this.bttabelasprecos.Size = new System.Drawing.Size(90, 23);
            this.bttabelasprecos.TabIndex = 20;
            this.bttabelasprecos.Text = "Tabelas Preços";
            this.bttabelasprecos.UseVisualStyleBackColor = true;
            this.bttabelasprecos.Click += new System.EventHandler(this.bttabelasprecos_Click);
            // bt_monetizze
            this.bt_monetizze.Location = new System.Drawing.Point(12, 256);
            this.bt_monetizze.Name = "bt_monetizze";
            this.bt_monetizze.Size = new System.Drawing.Size(139, 23);
            this.bt_monetizze.TabIndex = 21;
            this.bt_monetizze.Text = "Pedidos Monetizze";
            this.bt_monetizze.UseVisualStyleBackColor = true;
            this.bt_monetizze.Click += new System.EventHandler(this.bt_monetizze_Click);
            // tbRrepres
            this.tbRrepres.Location = new System.Drawing.Point(93, 139);
            this.tbRrepres.Name = "tbRrepres";
            this.tbRrepres.Size = new System.Drawing.Size(75, 20);
            this.tbRrepres.TabIndex = 22;
            // label6
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(90, 123);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(77, 13);
            this.label6.TabIndex = 23;
            this.label6.Text = "Representante";
            // rtbRetorno
            this.rtbRetorno.Location = new System.Drawing.Point(528, 25);
            this.rtbRetorno.Name = "rtbRetorno";
            this.rtbRetorno.Size = new System.Drawing.Size(279, 254);
            this.rtbRetorno.TabIndex = 24;
            this.rtbRetorno.Text = "";
            // btProdutosLojaIntegrada
            this.btProdutosLojaIntegrada.Location = new System.Drawing.Point(157, 224);
            this.btProdutosLojaIntegrada.Name = "btProdutosLojaIntegrada";
            this.btProdutosLojaIntegrada.Size = new System.Drawing.Size(139, 23);
            this.btProdutosLojaIntegrada.TabIndex = 25;
            this.btProdutosLojaIntegrada.Text = "Produtos Loja Integrada";
            this.btProdutosLojaIntegrada.UseVisualStyleBackColor = true;
            this.btProdutosLojaIntegrada.Click += new System.EventHandler(this.btProdutosLojaIntegrada_Click);
            // tbTabela
            this.tbTabela.Location = new System.Drawing.Point(285, 27);
            this.tbTabela.Name = "tbTabela";
            this.tbTabela.Size = new System.Drawing.Size(75, 20);
            this.tbTabela.TabIndex = 26;
            // label7
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(282, 11);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(40, 13);
            this.label7.TabIndex = 27;
            this.label7.Text = "Tabela";
            // btpedidosMagazord
            this.btpedidosMagazord.Location = new System.Drawing.Point(302, 224);
            this.btpedidosMagazord.Name = "btpedidosMagazord";
            this.btpedidosMagazord.Size = new System.Drawing.Size(139, 23);
            this.btpedidosMagazord.TabIndex = 28;
            this.btpedidosMagazord.Text = "Pedidos Magazord";
            this.btpedidosMagazord.UseVisualStyleBackColor = true;
            this.btpedidosMagazord.Click += new System.EventHandler(this.btpedidosMagazord_Click);
            // FormSales
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(819, 291);
            this.Controls.Add(this.btpedidosMagazord);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.tbTabela);
            this.Controls.Add(this.btProdutosLojaIntegrada);
            this.Controls.Add(this.rtbRetorno);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.tbRrepres);
            this.Controls.Add(this.bt_monetizze);
            this.Controls.Add(this.bttabelasprecos);
            this.Controls.Add(this.btEnviaColeta);
            this.Controls.Add(this.btLojaIntegrada);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.tbcontrato);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.tbCliente);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.tbDiasBling);
            this.Controls.Add(this.btCidades);
            this.Controls.Add(this.btClientes);
            this.Controls.Add(this.btpedidosbling);
            this.Controls.Add(this.btBuscarOS);
            this.Controls.Add(this.btEnviarOS);
            this.Controls.Add(this.tbOS);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.btOS);
            this.Controls.Add(this.btPedidos);
            this.Controls.Add(this.tbProduto);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.btProdutos);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "FormSales";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "FormSales";
            this.Load += new System.EventHandler(this.FormSales_Load);
            this.ResumeLayout(false);
            this.PerformLayout();

        }
    }
}
