' Stand-in for the maker's PanelTactil2017 touch-panel controls, which can't be had.
' ObjetoPanel is a button with an image above it and a label below it, carrying a value and
' raising ClickBoton when pressed; PanelTactil lays a list of panels out NumFilasPanelInterno x
' NumColumnasPanelInterno a page, with arrows that turn the pages.
Namespace Global.PanelTactil2017

    Public Class ObjetoPanel
        Inherits UserControl

        Public Event ClickBoton(ByVal sender As Object, ByVal panel As ObjetoPanel)

        Private ReadOnly _boton As New Button With {.Dock = DockStyle.Fill, .FlatStyle = FlatStyle.Flat}
        Private ReadOnly _imagen As New PictureBox With {.Dock = DockStyle.Top, .Visible = False}
        Private ReadOnly _etiqueta As New Label With {.Dock = DockStyle.Bottom, .Visible = False}

        Public Property Valor As Object

        Public Sub New()
            Controls.AddRange(New Control() {_boton, _imagen, _etiqueta})
            AddHandler _boton.Click, Sub() RaiseEvent ClickBoton(Me, Me)
        End Sub

        Public Property TextoBoton As String
            Get
                Return _boton.Text
            End Get
            Set(ByVal value As String)
                _boton.Text = value
            End Set
        End Property

        Public Property FuenteTextoBoton As Font
            Get
                Return _boton.Font
            End Get
            Set(ByVal value As Font)
                _boton.Font = value
            End Set
        End Property

        Public Property ColorBoton As Color
            Get
                Return _boton.BackColor
            End Get
            Set(ByVal value As Color)
                _boton.BackColor = value
            End Set
        End Property

        Public Property ColorLetraBoton As Color
            Get
                Return _boton.ForeColor
            End Get
            Set(ByVal value As Color)
                _boton.ForeColor = value
            End Set
        End Property

        Public Property ColorMarcoBoton As Color
            Get
                Return _boton.FlatAppearance.BorderColor
            End Get
            Set(ByVal value As Color)
                _boton.FlatAppearance.BorderColor = value
            End Set
        End Property

        Public Property AltoBoton As Integer
            Get
                Return _boton.Height
            End Get
            Set(ByVal value As Integer)
                Height = value + If(_imagen.Visible, _imagen.Height, 0) + If(_etiqueta.Visible, _etiqueta.Height, 0)
            End Set
        End Property

        Public Property ImagenPictureBox As Image
            Get
                Return _imagen.Image
            End Get
            Set(ByVal value As Image)
                _imagen.Image = value
                _imagen.Visible = value IsNot Nothing
            End Set
        End Property

        Public Property ModoTamañoImagenPictureBox As PictureBoxSizeMode
            Get
                Return _imagen.SizeMode
            End Get
            Set(ByVal value As PictureBoxSizeMode)
                _imagen.SizeMode = value
            End Set
        End Property

        Public Property AltoImagen As Integer
            Get
                Return _imagen.Height
            End Get
            Set(ByVal value As Integer)
                _imagen.Height = value
            End Set
        End Property

        Public Property TextoLabel As String
            Get
                Return _etiqueta.Text
            End Get
            Set(ByVal value As String)
                _etiqueta.Text = value
            End Set
        End Property

        Public Property VisibleLabel As Boolean
            Get
                Return _etiqueta.Visible
            End Get
            Set(ByVal value As Boolean)
                _etiqueta.Visible = value
            End Set
        End Property

        Public Property ColorLetraLabel As Color
            Get
                Return _etiqueta.ForeColor
            End Get
            Set(ByVal value As Color)
                _etiqueta.ForeColor = value
            End Set
        End Property

        Public Property ColorFondoLabel As Color
            Get
                Return _etiqueta.BackColor
            End Get
            Set(ByVal value As Color)
                _etiqueta.BackColor = value
            End Set
        End Property

        Public Property AlineacionTextoLabel As ContentAlignment
            Get
                Return _etiqueta.TextAlign
            End Get
            Set(ByVal value As ContentAlignment)
                _etiqueta.TextAlign = value
            End Set
        End Property

        Public Property AltoLabel As Integer
            Get
                Return _etiqueta.Height
            End Get
            Set(ByVal value As Integer)
                _etiqueta.Height = value
            End Set
        End Property

    End Class

    Public Class PanelTactil
        Inherits UserControl

        Private ReadOnly _rejilla As New TableLayoutPanel With {.Dock = DockStyle.Fill}
        Private ReadOnly _flechaIzq As New Button With {.Dock = DockStyle.Left, .Width = 30, .Text = "<"}
        Private ReadOnly _flechaDer As New Button With {.Dock = DockStyle.Right, .Width = 30, .Text = ">"}
        Private _lista As New List(Of Object)
        Private _pagina As Integer

        Public Property NumFilasPanelInterno As Integer = 1
        Public Property NumColumnasPanelInterno As Integer = 1
        ' Settings of the real control's look that the designer sets; this stand-in keeps them.
        Public Property ColorActivado As Boolean
        Public Property ColorVisible As Boolean
        Public Property ColorLabelAccionPanel As Color
        Public Property MovimientoActivado As Boolean
        Public Property MovimientoVisible As Boolean

        Public Sub New()
            Controls.AddRange(New Control() {_rejilla, _flechaIzq, _flechaDer})
            AddHandler _flechaIzq.Click, Sub() Paginar(-1)
            AddHandler _flechaDer.Click, Sub() Paginar(1)
        End Sub

        Public Property ColorFondoPanel As Color
            Get
                Return _rejilla.BackColor
            End Get
            Set(ByVal value As Color)
                _rejilla.BackColor = value
            End Set
        End Property

        Public Property FlechaIzqVisible As Boolean
            Get
                Return _flechaIzq.Visible
            End Get
            Set(ByVal value As Boolean)
                _flechaIzq.Visible = value
            End Set
        End Property

        Public Property FlechaDerVisible As Boolean
            Get
                Return _flechaDer.Visible
            End Get
            Set(ByVal value As Boolean)
                _flechaDer.Visible = value
            End Set
        End Property

        Public Sub MostrarLista(ByVal lista As List(Of Object))
            _lista = lista
            _pagina = 0
            Paginar(0)
        End Sub

        ''' <summary>Shows the page that lies paso pages away, when there is one.</summary>
        Private Sub Paginar(ByVal paso As Integer)
            Dim porPagina As Integer = NumFilasPanelInterno * NumColumnasPanelInterno
            If _pagina + paso < 0 OrElse (paso > 0 AndAlso (_pagina + paso) * porPagina >= _lista.Count) Then Exit Sub
            _pagina += paso
            _rejilla.Controls.Clear()
            _rejilla.RowCount = NumFilasPanelInterno
            _rejilla.ColumnCount = NumColumnasPanelInterno
            _rejilla.RowStyles.Clear()
            _rejilla.ColumnStyles.Clear()
            For i As Integer = 1 To NumFilasPanelInterno
                _rejilla.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0F / NumFilasPanelInterno))
            Next
            For i As Integer = 1 To NumColumnasPanelInterno
                _rejilla.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0F / NumColumnasPanelInterno))
            Next
            For Each panel As Control In _lista.Skip(_pagina * porPagina).Take(porPagina)
                panel.Dock = DockStyle.Fill
                _rejilla.Controls.Add(panel)
            Next
        End Sub

    End Class

End Namespace
