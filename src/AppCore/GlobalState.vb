' Keeps process-wide state in shared module fields, fills those fields from the database, and
' turns a query's rows into touch-panel buttons. LoadConfiguration drives the loading: it calls
' LoadEntry, reads a settings row, calls LoadActiveSeries and then LoadSaleInfo, and finally
' queries electronic invoicing state through OleConnection. LoadSaleInfo's query uses the
' ActiveSeries value loaded just before it. CompanyCode, FiscalYear, NetConnection and
' OleConnection must already be set, because the loaders read them directly instead of taking them
' as arguments. BuildButtonItems picks a colour for each row, wraps the row in a PanelItem and
' passes it to CreateButtonPanel, which builds the panel; the nested classes are data holders
' filled through their constructors.
Imports Caja_Entradas
Imports System.Data.OleDb
Imports UtilidadesNet


Namespace Global.AppCore
''' <summary>
''' Fields here are shared by every caller in the process; LoadConfiguration fills the entry,
''' settings, series, receipt and fiscal ones.
''' </summary>
Module GlobalState

#Region "VARIABLES"
    ''' <summary>
    ''' LoadConfiguration wraps this connection for the electronic invoicing calls, so it must be
    ''' assigned before LoadConfiguration runs.
    ''' </summary>
    Public OleConnection As OleDbConnection
    ''' <summary>
    ''' LoadEntry and LoadActiveSeries query through this connection, not through the connection
    ''' passed to LoadConfiguration.
    ''' </summary>
    Public NetConnection As ConexionNet
    Public CurrentSale As Caja_Entradas.Venta
    Public Resizer As RedimensionarNet
    Public CompanyCode As String
    Public FiscalYear As String
    Public Languages As IdiomasNet
    Public DefaultTextValue As String
    Public IsSessionOpen As Boolean
    Public SessionToken As String
    Public IsDemoMode As Boolean
    Public ReportConnection As OleDbConnection
    Public AuditConnection As OleDbConnection
    Public SyncConnection As OleDbConnection
    Public ActiveSeries As String
    ''' <summary>
    ''' Taken from the settings row in LoadConfiguration; 0 when that column is null.
    ''' </summary>
    Public SeriesNumber As Integer
    Public DefaultCurrency As String
    Public DataFolder As String
    Public UsesVat As Boolean
    Public LogoPath As String
    ''' <summary>
    ''' Taken from the settings row; 0 when that column is null.
    ''' </summary>
    Public DecimalPlaces As Integer
    Public LastInvoiceId As Long
    Public LastError As String
    Public IsRegistered As Boolean
    Public ReceiptFooter As String
    Public LastSaleId As Long
    Public BusinessName As String
    Public CurrentSaleNumber As String
    Public CurrentSaleNumber2 As Long
    Public CurrentWaiterCode As String
    Public CurrentUser As String
    Public Address As String
    Public Phone As String
    Public TaxId As String
    Public Email As String
    Public Website As String
    ''' <summary>
    ''' LastSeries and LastSequence are written through the ByRef parameters of LoadSaleInfo during
    ''' LoadConfiguration.
    ''' </summary>
    Public LastSeries As String
    Public LastSequence As Integer
    Public QuantityDecimals As Integer
    Public PriceDecimals As Integer
    ''' <summary>
    ''' The four palette colours are handed out in turn by GetPaletteColor to buttons whose row has
    ''' no colour of its own.
    ''' </summary>
    Public PaletteColor0 As Color
    Public PaletteColor1 As Color
    Public PaletteColor2 As Color
    Public PaletteColor3 As Color
    ''' <summary>
    ''' BorderColor and LabelColor become the frame and text colour of every panel from
    ''' BuildButtonItems; if they are left as Color.Empty, CreateButtonPanel falls back to black for
    ''' both.
    ''' </summary>
    Public BorderColor As Color
    Public LabelColor As Color
    Public HighlightColor As Color
    Public SelectionColor As Color
    Public ButtonItems As List(Of Object)
    ''' <summary>
    ''' TaxRate and the three Entry fields are set together by LoadEntry from the first row of its
    ''' query.
    ''' </summary>
    Public TaxRate As Double
    Public EntryCode As String
    Public EntryName As String
    Public EntryPrice As Double
    Public Const DefaultLanguage As String = "CASTELLANO"
    ''' <summary>
    ''' Declared as a field rather than a constant, so code can overwrite the -1 it starts with.
    ''' </summary>
    Public NoSelection As Long = -1L
    Public IsDebug As Boolean = False
    Public IsLicensed As Boolean = False
    Public IsOffline As Boolean = False
    ''' <summary>
    ''' Header, note and printer start empty and change only when LoadSaleInfo finds a row, so a
    ''' later call that finds no row keeps the earlier values.
    ''' </summary>
    Public ReceiptHeader As String = ""
    Public ReceiptNote As String = ""
    Public ReceiptPrinter As String = ""
    Public TicketBaiEnabled As Boolean = False
    ''' <summary>
    ''' Each pending flag is refreshed only while its service is enabled; otherwise it keeps
    ''' whatever value it already had.
    ''' </summary>
    Public TicketBaiPending As Boolean = False
    Public VeriFactuEnabled As Boolean = False
    Public VeriFactuPending As Boolean = False
#End Region

#Region "CONFIGURACION"

    ''' <summary>
    ''' Loads the chosen entry, general settings, the active series, sale numbering and fiscal reporting
    ''' state into the shared fields, in that order.
    ''' </summary>
    Public Sub LoadConfiguration(ByVal pConexion As ConexionNet, ByVal strFich As String)

        strFich = CompanyCode & FiscalYear
        ' LoadEntry runs first and queries through NetConnection, not through pConexion.
        LoadEntry()

        ' Only the first row of the settings query is read; if the query returns no row, the
        ' fields below keep their earlier values.
        Dim strSQL As String = StringResources.GetString(10901)
        Dim _DataTableReader As DataTableReader = pConexion.ConsultaBD_DataTableReader(strSQL)

        If _DataTableReader.Read Then
            ' IIf evaluates both branches, so the column is read either way; the null check only
            ' decides which value is stored, and that object is converted to the field's type on
            ' assignment.
            DecimalPlaces = IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(10946))), 0, _DataTableReader.Item(StringResources.GetString(10946)))
            ' A null folder falls back to the startup folder joined with the same resource suffix
            ' that CreateButtonPanel uses to build image paths.
            DataFolder = IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(10971))), Application.StartupPath & StringResources.GetString(10990), _DataTableReader.Item(StringResources.GetString(10971)))
            ' This column has no null check, so it must hold a value CBool accepts. It is the same
            ' resource-named column that LoadEntry reads into TaxRate, here taken from the
            ' settings row.
            UsesVat = CBool(_DataTableReader.Item(StringResources.GetString(8282)))
            SeriesNumber = IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(11005))), 0, _DataTableReader.Item(StringResources.GetString(11005)))
            LogoPath = IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(11030))), StringResources.GetString(11043), _DataTableReader.Item(StringResources.GetString(11030)))
        End If
        ' The reader is closed before the next loader runs its own query.
        _DataTableReader.Close()

        ' This call must come before LoadSaleInfo, because that query's text includes
        ' ActiveSeries.
        LoadActiveSeries()

        ' Passes id 2; the series and the line length come back through LastSeries and
        ' LastSequence, and the returned sale number goes into CurrentSaleNumber.
        CurrentSaleNumber = LoadSaleInfo(pConexion, 2, LastSeries, LastSequence)

        ' The invoicing library gets its own wrapper around OleConnection, not around pConexion.
        Dim conexionFacturacion As New FacturacionElectronicaPV.ConexionNet(OleConnection)
        TicketBaiEnabled = FacturacionElectronicaPV.FuncionesComunes.TieneActivadoTicketbai(conexionFacturacion)
        ' Service data is loaded and pending sends are checked only when the service is active.
        ' TicketBai and VeriFactu are handled the same way and independently of each other.
        If TicketBaiEnabled Then
            FacturacionElectronicaPV.FuncionesComunes.CargarDatosTicketBai(conexionFacturacion)
            TicketBaiPending = FacturacionElectronicaPV.FuncionesComunes.EnviosPendientesTicketBai(conexionFacturacion)
        End If
        VeriFactuEnabled = FacturacionElectronicaPV.FuncionesComunes.TieneActivadoVeriFactu(conexionFacturacion)
        If VeriFactuEnabled Then
            FacturacionElectronicaPV.FuncionesComunes.CargarDatosVeriFactu(conexionFacturacion)
            VeriFactuPending = FacturacionElectronicaPV.FuncionesComunes.EnviosPendientesVeriFactu(conexionFacturacion)
        End If

    End Sub

    ''' <summary>
    ''' Builds the query by placing CompanyCode and FiscalYear between two resource strings, so both
    ''' must be set first. If no row comes back, ActiveSeries keeps its previous value.
    ''' </summary>
    Public Sub LoadActiveSeries()
        Dim strSQL As String = StringResources.GetString(11064) & CompanyCode & FiscalYear & StringResources.GetString(3010)
        Dim _DataTableReader As DataTableReader = NetConnection.ConsultaBD_DataTableReader(strSQL)
        If _DataTableReader.Read Then ActiveSeries = CStr(_DataTableReader.Item(StringResources.GetString(11175)))
        _DataTableReader.Close()
    End Sub

    ''' <summary>
    ''' Reads the first row through NetConnection. The four columns are converted without null
    ''' checks, so a found row must hold values for all of them.
    ''' </summary>
    Public Sub LoadEntry()
        Dim strSQL As String = StringResources.GetString(11192)
        Dim _DataTableReader As DataTableReader = NetConnection.ConsultaBD_DataTableReader(strSQL)
        If _DataTableReader.Read Then
            TaxRate = CDbl(_DataTableReader.Item(StringResources.GetString(8282)))
            EntryCode = CStr(_DataTableReader.Item(StringResources.GetString(3347)))
            EntryName = CStr(_DataTableReader.Item(StringResources.GetString(3360)))
            EntryPrice = CDbl(_DataTableReader.Item(StringResources.GetString(8205)))
        Else
            ' With no entry row, the price and the rate are zero and EntryCode holds "-1".
            TaxRate = 0
            EntryCode = CStr(-1)
            EntryName = ""
            EntryPrice = 0
        End If
        _DataTableReader.Close()
    End Sub

    ''' <summary>
    ''' Returns the sale-number column of the first matching row, or "" when nothing matches. The
    ''' series and line length come back through the ByRef parameters, and the receipt fields are
    ''' set as a side effect. The query is built from pId and ActiveSeries, so LoadActiveSeries must
    ''' have run first.
    ''' </summary>
    Public Function LoadSaleInfo(ByVal pConexion As ConexionNet, ByVal pId As Long, ByRef pSerie As String, ByRef pLineLength As Integer) As String
        Dim result As String
        Dim _DataTableReader As DataTableReader
        Dim strSQL As String = StringResources.GetString(11494) & CStr(pId) & StringResources.GetString(11920) & ActiveSeries & StringResources.GetString(3010)
        ' pSerie is preset before the query runs, so a caller gets this default when no row
        ' matches; pLineLength is left untouched in that case.
        pSerie = StringResources.GetString(11977)
        _DataTableReader = pConexion.ConsultaBD_DataTableReader(strSQL)
        result = ""
        If _DataTableReader.Read Then
            ' Once a row is found, a null series becomes "" rather than the preset default.
            pSerie = IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(11992))), "", _DataTableReader.Item(StringResources.GetString(11992)))
            ' The sale number is converted with CStr and has no null check.
            result = CStr(_DataTableReader.Item(StringResources.GetString(12005)))
            ' A null line length falls back to 35.
            pLineLength = IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(12024))), 35, _DataTableReader.Item(StringResources.GetString(12024)))
            ReceiptHeader = IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(12051))), "", _DataTableReader.Item(StringResources.GetString(12051)))
            ReceiptPrinter = IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(12082))), "", _DataTableReader.Item(StringResources.GetString(12082)))
            ReceiptNote = IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(12095))), "", _DataTableReader.Item(StringResources.GetString(12095)))
        End If
        _DataTableReader.Close()
        Return result
    End Function

#End Region

#Region "PANELES GENERADOS DESDE LA CONSULTA"

    ''' <summary>
    ''' Builds one panel per row of its query, in row order. index counts every row, including rows
    ''' that carry their own colour, so the palette colour depends on the row's position. Example:
    ''' rows 0 and 1 carry colours and row 2 has none, so 2 Mod 4 = 2 gives PaletteColor2; an
    ''' uncoloured row at index 4 wraps to PaletteColor0.
    ''' </summary>
    Public Function BuildButtonItems(ByVal pConexion As ConexionNet) As List(Of Object)
        Dim index As Integer = 0
        Dim items As New List(Of Object)
        Dim colorIndex As Integer
        Dim strSQL As String = StringResources.GetString(12114)
        Dim _DataTableReader As DataTableReader = pConexion.ConsultaBD_DataTableReader(strSQL)
        Dim buttonColor As Color
        Dim item As PanelItem
        Dim panel As PanelTactil2017.ObjetoPanel

        While _DataTableReader.Read
            ' DBNull.ToString returns "", so a null colour column also takes the palette branch.
            If _DataTableReader.Item(StringResources.GetString(3397)).ToString.Length > 0 Then
                ' The stored integer is read as an ARGB value and its alpha is then forced to 255,
                ' so the button is always opaque. For example, 255 decodes to blue with alpha 0
                ' and becomes fully opaque blue.
                buttonColor = Color.FromArgb(255, Color.FromArgb(CInt(_DataTableReader.Item(StringResources.GetString(3397)))))
            Else
                colorIndex = index Mod 4
                buttonColor = GetPaletteColor(colorIndex)
            End If

            ' ToString turns null columns into "", so the PanelItem never holds DBNull; it ends up
            ' as the panel's Valor. The arguments go in the order code, description, category,
            ' image, group, extra.
            item = New PanelItem(_DataTableReader.Item(StringResources.GetString(3347)).ToString, _DataTableReader.Item(StringResources.GetString(3360)).ToString, _DataTableReader.Item(StringResources.GetString(12770)).ToString, _DataTableReader.Item(StringResources.GetString(3373)).ToString, _DataTableReader.Item(StringResources.GetString(3386)).ToString, _DataTableReader.Item(StringResources.GetString(12789)).ToString)

            ' The label joins the description with the first character of the category, none
            ' when the category is empty. A null image column becomes "", which makes
            ' CreateButtonPanel skip the image.
            panel = CreateButtonPanel(item, "", IIf(IsDBNull(_DataTableReader.Item(StringResources.GetString(3373))), "", _DataTableReader.Item(StringResources.GetString(3373))), BorderColor, LabelColor, buttonColor, _DataTableReader.Item(StringResources.GetString(3360)) & StringResources.GetString(3138) & Left(_DataTableReader.Item(StringResources.GetString(12770)).ToString, 1) & StringResources.GetString(479), True, 9, FontStyle.Regular, False, False)

            ' The list holds each ObjetoPanel typed as Object.
            items.Add(panel)
            index += 1
        End While

        Return items
    End Function

    ''' <summary>
    ''' Maps 0 to 3 onto the four palette fields. Any other index leaves result at its default,
    ''' Color.Empty, which CreateButtonPanel turns into a transparent button.
    ''' </summary>
    Public Function GetPaletteColor(ByVal pIndex As Integer) As Color
        Dim result As Color
        Select Case pIndex
            Case 0
                result = PaletteColor0
            Case 1
                result = PaletteColor1
            Case 2
                result = PaletteColor2
            Case 3
                result = PaletteColor3
        End Select
        Return result
    End Function

    ''' <summary>
    ''' Builds a panel from the given values. An empty colour falls back to a transparent button and
    ''' to black for the text and the frame. pImageFile must not be Nothing because its Length is
    ''' read; passing "" skips the image.
    ''' </summary>
    Public Function CreateButtonPanel(ByVal pValor As Object, ByVal pTextoBoton As String, ByVal pImageFile As String, ByVal pFrameColor As Color, ByVal pTextColor As Color, ByVal pButtonColor As Color, Optional ByVal pTextoLabel As String = "", Optional ByVal pVisibleLabel As Boolean = False, Optional ByVal pFontSize As Single = 9, Optional ByVal pTextStyle As FontStyle = FontStyle.Regular, Optional ByVal pColorFondoLabel As Boolean = False, Optional ByVal pLargeSize As Boolean = False) As PanelTactil2017.ObjetoPanel
        Dim panel As New PanelTactil2017.ObjetoPanel
        panel.VisibleLabel = pVisibleLabel
        If pImageFile.Length > 0 Then
            ' The image is loaded only if the file exists under the startup folder plus the
            ' resource suffix; a missing file leaves the panel without a picture and raises no
            ' error.
            If IO.File.Exists(Application.StartupPath & StringResources.GetString(10990) & pImageFile) Then
                Dim imagePath As String = Application.StartupPath & StringResources.GetString(10990) & pImageFile
                panel.ImagenPictureBox = Image.FromFile(imagePath)
            End If
        End If
        If pButtonColor.IsEmpty Then
            panel.ColorBoton = Color.Transparent
        Else
            panel.ColorBoton = pButtonColor
        End If
        panel.AlineacionTextoLabel = ContentAlignment.MiddleCenter
        If pTextColor.IsEmpty Then
            panel.ColorLetraLabel = Color.Black
        Else
            panel.ColorLetraLabel = pTextColor
        End If
        ' The button text colour copies the label colour after its fallback, so the two always
        ' match.
        panel.ColorLetraBoton = panel.ColorLetraLabel
        panel.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
        If pFrameColor.IsEmpty Then
            panel.ColorMarcoBoton = Color.Black
        Else
            panel.ColorMarcoBoton = pFrameColor
        End If
        panel.TextoLabel = pTextoLabel
        ' The label background uses pButtonColor exactly as given, so an empty colour is not
        ' replaced by Transparent here.
        If pColorFondoLabel Then panel.ColorFondoLabel = pButtonColor
        panel.FuenteTextoBoton = New Font(StringResources.GetString(12800), pFontSize, pTextStyle)
        panel.TextoBoton = pTextoBoton
        panel.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' Without pLargeSize, the panel keeps its own default margin and heights.
        If pLargeSize Then
            panel.Margin = New Padding(0, 0, 25, 0)
            panel.AltoBoton = 120
            panel.AltoImagen = 120
            panel.AltoLabel = 20
        End If
        ' Valor carries the caller's object back to whatever handles the panel; BuildButtonItems
        ' passes a PanelItem here.
        panel.Valor = pValor
        Return panel
    End Function

#End Region

#Region "CLASES"

    ''' <summary>
    ''' Holds one button row from BuildButtonItems, with six columns already turned into strings;
    ''' every property is read-only.
    ''' </summary>
    Public Class PanelItem
        Private _code As String
        Private _description As String
        Private _category As String
        Private _imageFile As String
        Private _group As String
        Private _tag As String
        Private _extra As String
        Private _price As Double

        Public Sub New(ByVal pCode As String, ByVal pDescription As String, ByVal pCategory As String, ByVal pImageFile As String, ByVal pGroup As String, ByVal pExtra As String)
            _code = pCode
            _description = pDescription
            _category = pCategory
            _imageFile = pImageFile
            _group = pGroup
            _extra = pExtra
        End Sub

        Public ReadOnly Property Code As String
            Get
                Return _code
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return _description
            End Get
        End Property

        Public ReadOnly Property Category As String
            Get
                Return _category
            End Get
        End Property

        Public ReadOnly Property ImageFile As String
            Get
                Return _imageFile
            End Get
        End Property

        Public ReadOnly Property Group As String
            Get
                Return _group
            End Get
        End Property

        Public ReadOnly Property Tag As String
            Get
                Return _tag
            End Get
        End Property

        Public ReadOnly Property Extra As String
            Get
                Return _extra
            End Get
        End Property

        Public ReadOnly Property Price As Double
            Get
                Return _price
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Product record whose values are fixed at construction, except Description, which has a
    ''' setter and can be changed later.
    ''' </summary>
    Public Class ProductItem
        Private _code As String
        Private _description As String
        Private _category As String
        Private _group As String
        Private _unit As String
        Private _cost As Double
        Private _margin As Double
        Private _price As Double
        Private _discount As Double
        Private _isActive As Boolean
        Private _quantity As Integer
        Private _stock As Integer
        Private _id As Integer

        ''' <summary>
        ''' The constructor takes pId before pQuantity and pStock, unlike the field order, so
        ''' positional callers must follow this parameter order.
        ''' </summary>
        Public Sub New(ByVal pCode As String, ByVal pDescription As String, ByVal pCategory As String, ByVal pGroup As String, ByVal pUnit As String, ByVal pCost As Double, ByVal pMargin As Double, ByVal pPrice As Double, ByVal pDiscount As Double, ByVal pIsActive As Boolean, ByVal pId As Integer, ByVal pQuantity As Integer, ByVal pStock As Integer)
            _code = pCode
            _description = pDescription
            _category = pCategory
            _group = pGroup
            _unit = pUnit
            _cost = pCost
            _margin = pMargin
            _price = pPrice
            _discount = pDiscount
            _isActive = pIsActive
            _quantity = pQuantity
            _stock = pStock
            _id = pId
        End Sub

        Public ReadOnly Property Id As Integer
            Get
                Return _id
            End Get
        End Property

        Public ReadOnly Property Quantity As Integer
            Get
                Return _quantity
            End Get
        End Property

        Public ReadOnly Property Stock As Integer
            Get
                Return _stock
            End Get
        End Property

        Public ReadOnly Property Code As String
            Get
                Return _code
            End Get
        End Property

        Public Property Description As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = value
            End Set
        End Property

        Public ReadOnly Property Category As String
            Get
                Return _category
            End Get
        End Property

        Public ReadOnly Property Group As String
            Get
                Return _group
            End Get
        End Property

        Public ReadOnly Property Unit As String
            Get
                Return _unit
            End Get
        End Property

        Public ReadOnly Property Cost As Double
            Get
                Return _cost
            End Get
        End Property

        Public ReadOnly Property Margin As Double
            Get
                Return _margin
            End Get
        End Property

        Public ReadOnly Property Price As Double
            Get
                Return _price
            End Get
        End Property

        Public ReadOnly Property Discount As Double
            Get
                Return _discount
            End Get
        End Property

        Public ReadOnly Property IsActive As Boolean
            Get
                Return _isActive
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Every value is set by the constructor and exposed only through read-only properties.
    ''' </summary>
    Public Class TaggedItem
        Private _code As String
        Private _description As String
        Private _category As String
        Private _group As String
        Private _tag As String
        Private _isVisible As Boolean

        Public Sub New(ByVal pCode As String, ByVal pDescription As String, ByVal pCategory As String, ByVal pGroup As String, ByVal pTag As String, ByVal pIsVisible As Boolean)
            _code = pCode
            _description = pDescription
            _category = pCategory
            _group = pGroup
            _tag = pTag
            _isVisible = pIsVisible
        End Sub

        Public ReadOnly Property Code As String
            Get
                Return _code
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return _description
            End Get
        End Property

        Public ReadOnly Property Category As String
            Get
                Return _category
            End Get
        End Property

        Public ReadOnly Property Group As String
            Get
                Return _group
            End Get
        End Property

        Public ReadOnly Property Tag As String
            Get
                Return _tag
            End Get
        End Property

        Public ReadOnly Property IsVisible As Boolean
            Get
                Return _isVisible
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Declared Friend, so it is visible only inside this assembly; all of its values are fixed at
    ''' construction.
    ''' </summary>
    Friend Class PricingItem
        Private _code As String
        Private _description As String
        Private _category As String
        Private _group As String
        Private _isPercentage As Boolean
        Private _amount As Double
        Private _surcharge As Double

        ''' <summary>
        ''' pSurcharge is optional and is stored as 0 when omitted.
        ''' </summary>
        Public Sub New(ByVal pCode As String, ByVal pDescription As String, ByVal pCategory As String, ByVal pGroup As String, ByVal pIsPercentage As Boolean, ByVal pAmount As Double, Optional ByVal pSurcharge As Double = 0)
            _code = pCode
            _description = pDescription
            _category = pCategory
            _group = pGroup
            _isPercentage = pIsPercentage
            _amount = pAmount
            _surcharge = pSurcharge
        End Sub

        Public ReadOnly Property Surcharge As Double
            Get
                Return _surcharge
            End Get
        End Property

        Public ReadOnly Property IsPercentage As Boolean
            Get
                Return _isPercentage
            End Get
        End Property

        Public ReadOnly Property Amount As Double
            Get
                Return _amount
            End Get
        End Property

        Public ReadOnly Property Code As String
            Get
                Return _code
            End Get
        End Property

        Public ReadOnly Property Description As String
            Get
                Return _description
            End Get
        End Property

        Public ReadOnly Property Category As String
            Get
                Return _category
            End Get
        End Property

        Public ReadOnly Property Group As String
            Get
                Return _group
            End Get
        End Property
    End Class

#End Region

End Module
End Namespace
