''' <summary>
''' Shows a progress bar whose percentage label and colors follow the user's chosen style, reachable
''' through a shared default instance. The first instance built becomes that default, and closing it
''' clears the default so the next access to Default builds a fresh form. Callers set MaximoBarra,
''' then call AvancaBarraProgresso repeatedly to advance the bar.
''' </summary>
Public Class FormBarraProgresso
#Region " Código gerado pelo Singleton para instância padrão do form "
    Private Shared defaultInstance As FormBarraProgresso
  
    ''' <summary>
    ''' Cria uma instância (de escopo global)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Only the first instance registers as the default and gets the close handler that later
        ' clears it.
        If (defaultInstance Is Nothing) Then
            defaultInstance = Me
            AddHandler Me.FormClosed, AddressOf defaultInstance_FormClosed
        End If
  
    End Sub

    ''' <summary>
    ''' Adicionada propriedade para permitir o uso da instância padrão
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property [Default]() As FormBarraProgresso
        Get
            If (defaultInstance Is Nothing) Then
                ' The constructor has already stored this instance as the default, so this
                ' assignment stores the same object.
                defaultInstance = New FormBarraProgresso
            End If
          
            Return defaultInstance
        End Get
    End Property
  
    Private Shared Sub defaultInstance_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        defaultInstance = Nothing
    End Sub
#End Region


    ''' <summary>
    ''' Upper bound of the bar; fractional parts are dropped when it is copied to the control.
    ''' </summary>
    Public MaximoBarra As Decimal = 100
    Dim Classe As New ClasseBelvebex.ClasseBelvebex

    ''' <summary>
    ''' Avança a barra de progresso
    ''' </summary>
    ''' <param name="Qtde"></param>
    ''' <remarks></remarks>
    Public Sub AvancaBarraProgresso(ByVal Qtde As Decimal)

        Me.BarraProgresso.Maximum = CInt(Fix(MaximoBarra))

        ' The check uses the untruncated Qtde, but only its whole part is added. With Maximum 100
        ' and Value 95, Qtde 10 is ignored and the label is not updated. With Value 40, Qtde 2.7
        ' gives 42 and "(42%) ".
        If BarraProgresso.Value + Qtde <= BarraProgresso.Maximum Then
            Me.BarraProgresso.Value = Me.BarraProgresso.Value + CInt(Fix(Qtde))
            Dim PercentFinal As Double = (Me.BarraProgresso.Value / Me.BarraProgresso.Maximum) * 100
            Dim Percentual As Integer = CInt(Fix(PercentFinal))
            Me.LblPercentual.Text = "(" & Percentual.ToString & "%) "

        End If
        ' Repaints immediately, even when nothing was advanced.
        Me.Update()
    End Sub

    Private Sub FormBarraProgresso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PainelBarra.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        LblPercentual.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        LblPercentual.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)
        LblBarraProgresso.BackColor = Classe.EstiloCorFundo(BelvebexConecta.Default.MeuEstilo)
        LblBarraProgresso.ForeColor = Classe.EstiloCorLetra(BelvebexConecta.Default.MeuEstilo)
        Me.Update()
    End Sub
End Class
