''' <summary>
''' A status bar that shows a progress bar inside one of its panels: setProgressBar is the index of
''' that panel.
''' </summary>
Public Class ProgressStatus
    Inherits StatusBar

    Public progressBar As New ProgressBar
    ''' <summary>
    ''' -1 means no panel is chosen and the bar stays hidden.
    ''' </summary>
    Private _painelProgresso As Integer = -1

    Public Sub New()
        progressBar.Hide()
        Controls.Add(progressBar)
    End Sub

    Public Property setProgressBar() As Integer
        Get
            Return _painelProgresso
        End Get
        Set(ByVal value As Integer)
            _painelProgresso = value
            ' Any negative index hides the bar.
            progressBar.Visible = value >= 0
            PosicionaBarra()
        End Set
    End Property

    Private Sub PosicionaBarra()
        ' An index outside the current panels leaves the bar where it was, and the draw and resize
        ' overrides place it once the panels exist.
        If _painelProgresso < 0 OrElse _painelProgresso >= Panels.Count Then Exit Sub
        Dim esquerda As Integer = 0
        ' The left edge is the sum of the widths of the panels before it: widths 100 and 150 with
        ' index 2 give 250.
        For i As Integer = 0 To _painelProgresso - 1
            esquerda += Panels(i).Width
        Next
        ' The bar is inset 2 pixels at top and bottom.
        progressBar.SetBounds(esquerda, 2, Panels(_painelProgresso).Width, Height - 4)
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal sbdievent As StatusBarDrawItemEventArgs)
        MyBase.OnDrawItem(sbdievent)
        PosicionaBarra()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ' Panel widths change with the bar's width, so the bar is placed again after every resize.
        PosicionaBarra()
    End Sub
End Class
