' Holds the license data for a product (product name, version, registration date, test flag and
' validity date) and derives two values from them. The short version is the text before the first
' dot. The validity date is the registration date plus 30 days for a test version, or plus 50
' years otherwise. The setters for Version, DatumGültigkeit and Testversion trigger these
' derivations, and PrüfungKey, PrüfungString, ToKey and ToString recompute the validity date
' before reading it. Every accepted or skipped change is reported through Out to an optional
' LogWriter.
Option Explicit On
Option Strict On
Option Infer Off

Imports JalroRio.f

Namespace c

  Public Class Lizenz

#Region "Parameter"
    ''' <summary>
    ''' Holds one of three things: Nothing until the first calculation, the derived date text, or an
    ''' empty string after a failed date parse.
    ''' </summary>
    Private _DatumGültigkeit As String
    Private _DatumRegistrierung As String
    Private _Log As LogWriter
    Private _Produkt As String
    Private _Testversion As Boolean
    Private _Version As String
    Private _VersionKurz As String
#End Region 'Parameter

#Region "New"
    ''' <summary>
    ''' VB compares Nothing as equal to an empty string, so the empty assignments to
    ''' DatumGültigkeit, Produkt and Version are rejected as unchanged and those fields stay
    ''' Nothing. Only Testversion changing from its default False to True triggers the validity
    ''' calculation, which gives today plus 30 days.
    ''' </summary>
    Public Sub New(ByVal Log As LogWriter)
      _Log = Log
      Call Out("Lizenz wird ohne Parameter initalisiert...")
      Me.DatumGültigkeit = ""
      Me.DatumRegistrierung = Date.Today.ToString
      Me.Produkt = ""
      Me.Testversion = True
      Me.Version = ""
      Call VersionKurz_Ermitteln()
      Call Out("...abgeschlossen")
    End Sub

    ''' <summary>
    ''' DatumRegistrierung is assigned first because the DatumGültigkeit setter recomputes from it
    ''' at once. That recomputation still sees the default Testversion False. The closing
    ''' DatumGültigkeit_Ermitteln call makes the result match the passed Testversion in every case.
    ''' </summary>
    Public Sub New(ByVal Produkt As String,
                   ByVal Version As String,
                   ByVal DatumRegistrierung As String,
                   ByVal DatumGültigkeit As String,
                   ByVal Testversion As Boolean,
                   ByVal Log As LogWriter)
      _Log = Log
      Call Out("Lizenz wird mit Parameter initalisiert...")
      Me.DatumRegistrierung = DatumRegistrierung
      Me.DatumGültigkeit = DatumGültigkeit
      Me.Produkt = Produkt
      Me.Testversion = Testversion
      Me.Version = Version
      Call VersionKurz_Ermitteln()
      Call DatumGültigkeit_Ermitteln()
      Call Out("...abgeschlossen")
    End Sub

    ''' <summary>
    ''' Follows the same order as the parameter constructor, reading each value by key from Config.
    ''' The Testversion text is converted with f.Object.ToBoolean.
    ''' </summary>
    Public Sub New(ByVal Config As Dictionary(Of String, String),
                   ByVal Log As LogWriter)
      _Log = Log
      Call Out("Lizenz wird mit Dictionary initalisiert...")
      Me.DatumRegistrierung = f.Config.WertLesen(Config, "DatumRegistrierung")
      Me.DatumGültigkeit = f.Config.WertLesen(Config, "DatumGültigkeit")
      Me.Produkt = f.Config.WertLesen(Config, "Produkt")
      Me.Testversion = f.Object.ToBoolean(f.Config.WertLesen(Config, "Testversion"))
      Me.Version = f.Config.WertLesen(Config, "Version")
      Call VersionKurz_Ermitteln()
      Call DatumGültigkeit_Ermitteln()
      Call Out("...abgeschlossen")
    End Sub
#End Region 'New

#Region "Destruct"
    Public Sub Finalize()
      _Log = Nothing
    End Sub
#End Region 'Destruct

#Region "Properties"
    Public Property DatumGültigkeit As String
      Get
        Return _DatumGültigkeit
      End Get
      Set(ByVal Value As String)
        ' The passed value only acts as a trigger: it is stored and then immediately overwritten
        ' by DatumGültigkeit_Ermitteln. A caller therefore cannot keep a validity date of their
        ' own choosing.
        If Value IsNot Nothing Then
          If Value <> _DatumGültigkeit Then
            _DatumGültigkeit = Value
            Call DatumGültigkeit_Ermitteln()
            Call Out("Lizenz.DatumGültigkeit wurde gesetzt. Value neu: " & Value)
          Else
            Call Out("Lizenz.DatumGültigkeit wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value)
          End If
        Else
          Call Out("Lizenz.DatumGültigkeit wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Public ReadOnly Property DatumGültigkeitToString As String
      Get
        Return "DatumGültigkeit = " & _DatumGültigkeit
      End Get
    End Property

    Public Property DatumRegistrierung As String
      Get
        Return _DatumRegistrierung
      End Get
      Set(ByVal Value As String)
        ' Does not recompute DatumGültigkeit. The new registration date only takes effect at the
        ' next PrüfungKey, PrüfungString, ToKey or ToString call, or at the next change of
        ' Testversion or DatumGültigkeit.
        If Value IsNot Nothing Then
          If Value <> _DatumRegistrierung Then
            _DatumRegistrierung = Value
            Call Out("Lizenz.DatumRegistrierung wurde gesetzt. Value neu: " & Value)
          Else
            Call Out("Lizenz.DatumRegistrierung wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value)
          End If
        Else
          Call Out("Lizenz.DatumRegistrierung wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Public ReadOnly Property DatumRegistrierungToString As String
      Get
        Return "DatumRegistrierung = " & _DatumRegistrierung
      End Get
    End Property

    Public Property Log As LogWriter
      Get
        Return _Log
      End Get
      Set(ByVal Value As LogWriter)
        _Log = Value
      End Set
    End Property

    Public Property Produkt As String
      Get
        Return _Produkt
      End Get
      Set(ByVal Value As String)
        If Value IsNot Nothing Then
          If Value <> _Produkt Then
            _Produkt = Value
            Call Out("Lizenz.Produkt wurde gesetzt. Value neu: " & Value)
          Else
            Call Out("Lizenz.Produkt wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value)
          End If
        Else
          Call Out("Lizenz.Produkt wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Public ReadOnly Property ProduktToString As String
      Get
        Return "Produkt = " & _Produkt
      End Get
    End Property

    ''' <summary>
    ''' Example: Produkt "Abc" with Version "2.1.0" gives "Abc_2".
    ''' </summary>
    Public ReadOnly Property ProduktVersion As String
      Get
        Return _Produkt & "_" & _VersionKurz
      End Get
    End Property

    Public Property Testversion As Boolean
      Get
        Return _Testversion
      End Get
      Set(ByVal Value As Boolean)
        ' A Boolean has no Nothing case, so only an actual change recomputes the validity period,
        ' switching between 30 days and 50 years.
        If Value <> _Testversion Then
          _Testversion = Value
          Call DatumGültigkeit_Ermitteln()
          Call Out("Lizenz.Testversion wurde gesetzt. Value neu: " & Value)
        Else
          Call Out("Lizenz.Testversion wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value)
        End If
      End Set
    End Property

    Public ReadOnly Property TestversionToString As String
      Get
        Return "Testversion = " & _Testversion
      End Get
    End Property

    Public Property Version As String
      Get
        Return _Version
      End Get
      Set(ByVal Value As String)
        If Value IsNot Nothing Then
          If Value <> _Version Then
            _Version = Value
            ' Keeps _VersionKurz in step with every accepted version.
            Call VersionKurz_Ermitteln()
            Call Out("Lizenz.Version wurde gesetzt. Value neu: " & Value)
          Else
            Call Out("Lizenz.Version wurde nicht gesetzt. Der alte Wert entspricht dem neuen: " & Value)
          End If
        Else
          Call Out("Lizenz.Version wurde nicht gesetzt. Es wurde kein Wert übergeben")
        End If
      End Set
    End Property

    Public ReadOnly Property VersionKurz As String
      Get
        Return _VersionKurz
      End Get
    End Property

    Public ReadOnly Property VersionKurzToString As String
      Get
        Return "VersionKurz = " & _VersionKurz
      End Get
    End Property

    Public ReadOnly Property VersionToString As String
      Get
        Return "Version = " & _Version
      End Get
    End Property
#End Region 'Properties

#Region "Subs"
    ''' <summary>
    ''' Fills the license from the running application and today's date, marked as a test version.
    ''' DatumGültigkeit is cleared before the new registration date is stored, so any recomputation
    ''' here still uses the previous registration date. The current value is produced by the next
    ''' method that calls DatumGültigkeit_Ermitteln.
    ''' </summary>
    Public Sub ReadValues()
      Call Out("Werte werden gelesen...")
      Me.DatumGültigkeit = ""
      Me.DatumRegistrierung = Date.Today.ToString
      Me.Produkt = Application.ProductName
      Me.Version = Application.ProductVersion
      Me.Testversion = True
      Call Out("...abgeschlossen")
    End Sub
#End Region 'Subs

#Region "Functions"
    ''' <summary>
    ''' Passes when the product, short version and validity date are all non-empty. The validity
    ''' date is recomputed first, so a registration date that CDate cannot parse empties it and
    ''' makes this check fail.
    ''' </summary>
    Public Function PrüfungKey() As Boolean
      Dim Erfolgreich As Boolean
      Call DatumGültigkeit_Ermitteln()
      Erfolgreich = _Produkt IsNot Nothing AndAlso _Produkt.Length > 0 AndAlso
                    _VersionKurz IsNot Nothing AndAlso _VersionKurz.Length > 0 AndAlso
                    _DatumGültigkeit IsNot Nothing AndAlso _DatumGültigkeit.Length > 0
      Call Out("Lizenz.Key wird geprüft. Erfolgreich = " & f.Grammatik.Wort.Get(Erfolgreich))
      Return Erfolgreich
    End Function

    ''' <summary>
    ''' Checks the full version rather than the short one. It must contain a dot after at least one
    ''' character: "2.1" passes, while ".5" and "21" fail. The registration date must be non-empty
    ''' but is not parsed here.
    ''' </summary>
    Public Function PrüfungString() As Boolean
      Dim Erfolgreich As Boolean
      Call DatumGültigkeit_Ermitteln()
      Erfolgreich = _Produkt IsNot Nothing AndAlso _Produkt.Length > 0 AndAlso
                    _Version IsNot Nothing AndAlso _Version.Length > 0 AndAlso
                    _Version.IndexOf(".") > 0 AndAlso
                    _DatumRegistrierung IsNot Nothing AndAlso _DatumRegistrierung.Length > 0
      Call Out("Lizenz.String wird geprüft. Erfolgreich = " & f.Grammatik.Wort.Get(Erfolgreich))
      Return Erfolgreich
    End Function

    ''' <summary>
    ''' Joins five lines with CRLF in a fixed order: product, version, test flag, registration date,
    ''' validity date. The test flag appears as True or False. ToString builds identical text.
    ''' </summary>
    Public Function ToKey() As String
      Call DatumGültigkeit_Ermitteln()
      ToKey = Me.ProduktToString & vbCrLf
      ToKey &= Me.VersionToString & vbCrLf
      ToKey &= Me.TestversionToString & vbCrLf
      ToKey &= Me.DatumRegistrierungToString & vbCrLf
      ToKey &= Me.DatumGültigkeitToString
      Return ToKey
    End Function

    Public Overloads Function ToString() As String
      Call DatumGültigkeit_Ermitteln()
      ToString = Me.ProduktToString & vbCrLf
      ToString &= Me.VersionToString & vbCrLf
      ToString &= Me.TestversionToString & vbCrLf
      ToString &= Me.DatumRegistrierungToString & vbCrLf
      ToString &= Me.DatumGültigkeitToString
      Return ToString
    End Function
#End Region 'Functions

#Region "Subs Private"
    Private Sub DatumGültigkeit_Ermitteln()
      Call Out("Gültigkeitsdatum wird ermittelt...")
      Try
        If _Testversion = True Then
          ' A test version becomes valid until 30 days after registration and a full version until
          ' 50 years after. Both CDate and ToString use the current culture's date format.
          _DatumGültigkeit = DateAdd(DateInterval.Day, 30R, CDate(_DatumRegistrierung)).ToString
        Else
          _DatumGültigkeit = DateAdd(DateInterval.Year, 50R, CDate(_DatumRegistrierung)).ToString
        End If
        Call Out("Lizenz.DatumGültigkeit wurde gesetzt. Value neu: " & _DatumGültigkeit)
      Catch ex As System.Exception
        Call Out("Gültigkeitsdatum konnte nicht ermittelt werden")
        _DatumGültigkeit = String.Empty
      End Try
      Call Out("...abgeschlossen")
    End Sub

    Private Sub Out(ByVal Text As String)
      If _Log IsNot Nothing Then _Log.Add(Text)
    End Sub

    ''' <summary>
    ''' Takes the text before the first dot: "3.0.12" gives "3". A version that is empty, has no dot
    ''' or starts with a dot gives an empty short version, which later makes PrüfungKey fail.
    ''' </summary>
    Private Sub VersionKurz_Ermitteln()
      If _Version IsNot Nothing AndAlso
         _Version.Length > 0 AndAlso
         _Version.IndexOf(".") > 0 Then
        _VersionKurz = _Version.Substring(0, _Version.IndexOf("."))
      Else
        _VersionKurz = ""
      End If
      Call Out("Lizenz.VersionKurz wurde gesetzt. Value neu: " & _VersionKurz)
    End Sub
#End Region 'Subs Private

  End Class 'Lizenz

End Namespace 'JalroRio.c
