'''<summary>
''' Bündelt die Optionen zum Laden von Bildern.
'''</summary>
Public Class ImageLoadOptions

#Region "CopyFrom"
    '''<summary>
    ''' Kopiert alle Eigenschaften eines vorhandenen <see cref="ImageLoadOptions" />-Objekts.
    '''</summary>
    Public Sub CopyFrom(ByVal toCopy As ImageLoadOptions)
        ' Copying from Nothing throws before any field changes, so the target stays untouched.
        If toCopy Is Nothing Then Throw New ArgumentNullException("toCopy")
        ' The page fields are copied directly, skipping the MaxPages setter check; the source
        ' already passed that check when it was set.
        Me._MaxPages = toCopy.MaxPages
        Me._UseMaxPages = toCopy.UseMaxPages
        ' The resolutions go through their setters, which check the range again; values taken from
        ' another instance are already within 150 to 600, so this cannot throw.
        Me.RasterizeResolutionDocument = toCopy.RasterizeResolutionDocument
        Me.RasterizeResolutionVector = toCopy.RasterizeResolutionVector
    End Sub
#End Region

#Region "Properties"

    ''' <summary>
    ''' Defaults to one page and can never drop below one, because the setter rejects smaller
    ''' values.
    ''' </summary>
    Private _MaxPages As Integer = 1

    <ComponentModel.Description("Die maximale Anzahl der zu ladenden Seiten bei mehrseitigen Bilddateien.")>
    <ComponentModel.Category("Mehrseitige Bilddateien")>
    Public Property MaxPages() As Integer
        Get
            Return Me._MaxPages
        End Get
        Set(value As Integer)
            ' For example, 0 or -3 throw, while 1 and anything above is stored.
            If value < 1 Then Throw New ArgumentOutOfRangeException("MaxPages", "Der Wert für die maximale Zahl der zu ladenden Bildseiten muss folgender Bedingung genügen: s ≥ 1")
            Me._MaxPages = value
        End Set
    End Property

    ''' <summary>
    ''' Off by default; the flag is stored independently of MaxPages and nothing here ties the two
    ''' together.
    ''' </summary>
    Private _UseMaxPages As Boolean = False

    <ComponentModel.Category("Mehrseitige Bilddateien")>
    <ComponentModel.Description("Legt fest, ob die Begrenzung auf eine maximale Anzahl zu ladender Seiten verwendet werden soll.")>
    Public Property UseMaxPages() As Boolean
        Get
            Return Me._UseMaxPages
        End Get
        Set(value As Boolean)
            Me._UseMaxPages = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 300 DPI, which lies inside the range the setter accepts.
    ''' </summary>
    Private _RasterizeResolutionDocument As Integer = 300

    <ComponentModel.Description("Die zur Rasterisierung von PDF-Dokumenten zu verwendende Auflösung in DPI.")>
    <ComponentModel.Category("Rasterisierung")>
    Public Property RasterizeResolutionDocument() As Integer
        Get
            Return Me._RasterizeResolutionDocument
        End Get
        Set(value As Integer)
            ' The bounds are inclusive: 150 and 600 are stored, 149 and 601 throw and leave the
            ' previous value unchanged.
            If value < 150 Or value > 600 Then Throw New ArgumentOutOfRangeException("RasterizeResolutionDocument", "Der Wert für die beim Rasterisieren von Dokumenten zu verwendende Auflösung muss folgender Bedingung genügen: dpi e [150, 600]")
            Me._RasterizeResolutionDocument = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to 300 DPI, with the same 150 to 600 range as the document resolution.
    ''' </summary>
    Private _RasterizeResolutionVector As Integer = 300

    <ComponentModel.Description("Die zur Rasterisierung von Vektor-Graphiken zu verwendende Auflösung in DPI.")>
    <ComponentModel.Category("Rasterisierung")>
    Public Property RasterizeResolutionVector() As Integer
        Get
            Return Me._RasterizeResolutionVector
        End Get
        Set(value As Integer)
            If value < 150 Or value > 600 Then Throw New ArgumentOutOfRangeException("RasterizeResolutionVector", "Der Wert für die beim Rasterisieren von Vektor-Graphiken zu verwendende Auflösung muss folgender Bedingung genügen: dpi e [150, 600]")
            Me._RasterizeResolutionVector = value
        End Set
    End Property

#End Region

End Class
