Option Strict On
Option Explicit On


''' <summary>
''' Stellt ein Papier-Format dar.
''' </summary>
''' <remarks></remarks>
Public Class PaperFormat
#Region " Shared "
    ''' <summary>
    ''' Alle (gewöhnlichen) Formate (Breite) nach DIN.
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared DinWidths As Single() = _
    {841, 594, 420, 297, 210, 148, 105, 74}

    ''' <summary>
    ''' Alle (gewöhnlichen) Formate (Höhe) nach DIN.
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared DinHeights As Single() = _
    {1189, 841, 594, 420, 297, 210, 148, 105}

    ''' <summary>
    ''' Maximum für die Breite oder Höhe eines Papier-Formats in Millimeter gemäß Programm-Spezifikation.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property MaxWidth As Single
        Get
            ' Shared upper bound for Width, in millimetres. The Width setter accepts values up
            ' to and including 10000.
            Return 10000F
        End Get
    End Property

    ''' <summary>
    ''' Maximum für die Höhe eines Papier-Formats in Millimeter gemäß Programm-Spezifikation.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property MaxHeight As Single
        Get
            Return 10000F
        End Get
    End Property

    ''' <summary>
    ''' Minimum für die Breite oder Höhe eines Papier-Formats in Millimeter gemäß Programm-Spezifikation.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property MinWidth As Single
        Get
            ' Lower bound for Width, in millimetres. It is also the starting value of _Width,
            ' so an empty format is 10 x 10 mm.
            Return 10.0F
        End Get
    End Property

    ''' <summary>
    ''' Minimum für die Höhe eines Papier-Formats in Millimeter gemäß Programm-Spezifikation.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property MinHeight As Single
        Get
            Return 10.0F
        End Get
    End Property

    ''' <summary>
    ''' Faktor zur Umrechnung von inch in Millimeter.
    ''' </summary>
    ''' <remarks></remarks>
    Public Const MillimeterPerInch As Single = 25.4F

    ''' <summary>
    ''' Errechnet die Breite eines DIN-Formats.
    ''' </summary>
    ''' <param name="dinFormat">DIN-Format.</param>
    ''' <returns>Breite in Millimeter.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDinWidth(ByVal dinFormat As DinFormat) As Single
        ' Oversized is -1 and would index the table at -1. This check turns that case into an
        ' ArgumentException naming the parameter.
        If (dinFormat = DinFormat.Oversized) Then
            Throw New ArgumentException("Für dieses DIN-Format ist keine Breite definiert: " & dinFormat.ToString(), "dinFormat")
        End If
        ' The enum value doubles as the array index, so DinWidths must stay in A0..A7 order
        ' with eight entries. Example: DinA4 = 4 gives DinWidths(4) = 210 mm. Each width
        ' equals the height of the next smaller format: DinWidths(i) = DinHeights(i + 1).
        Return DinWidths(CInt(dinFormat))
    End Function

    ''' <summary>
    ''' Errechnet die Höhe eines DIN-Formats.
    ''' </summary>
    ''' <param name="dinFormat">DIN-Format.</param>
    ''' <returns>Höhe in Millimeter.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDinHeight(ByVal dinFormat As DinFormat) As Single
        If (dinFormat = DinFormat.Oversized) Then
            Throw New ArgumentException("Für dieses DIN-Format ist keine Höhe definiert: " & dinFormat.ToString(), "dinFormat")
        End If
        ' Same index rule as for the width. Example: DinA4 = 4 gives DinHeights(4) = 297 mm.
        Return DinHeights(CInt(dinFormat))
    End Function

    ''' <summary>
    ''' Errechnet die Breite eines DIN-Formats.
    ''' </summary>
    ''' <param name="dinFormat">DIN-Format.</param>
    ''' <param name="alignment">Ausrichtung.</param>
    ''' <returns>Breite in Millimeter.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDinWidth(ByVal dinFormat As DinFormat, ByVal alignment As Alignment) As Single
        ' Landscape swaps the edges, so the longer DIN edge becomes the width. Example: DinA4
        ' landscape gives 297, portrait gives 210. Any other Alignment value leaves 0.
        Dim width As Single = 0.0F
        Select Case alignment
            Case Alignment.Landscape
                width = GetDinHeight(dinFormat)
            Case Alignment.Portrait
                width = GetDinWidth(dinFormat)
        End Select
        Return width
    End Function

    ''' <summary>
    ''' Errechnet die Höhe eines DIN-Formats.
    ''' </summary>
    ''' <param name="dinFormat">DIN-Format.</param>
    ''' <param name="alignment">Ausrichtung.</param>
    ''' <returns>Höhe in Millimeter.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDinHeight(ByVal dinFormat As DinFormat, ByVal alignment As Alignment) As Single
        ' Mirror of the width overload. Example: DinA4 landscape gives 210, portrait gives
        ' 297. Any other Alignment value leaves 0.
        Dim height As Single = 0.0F
        Select Case alignment
            Case Alignment.Landscape
                height = GetDinWidth(dinFormat)
            Case Alignment.Portrait
                height = GetDinHeight(dinFormat)
        End Select
        Return height
    End Function

    ''' <summary>
    ''' Umrechnung von inch in Millimeter.
    ''' </summary>
    ''' <param name="inch">Wert in inch.</param>
    ''' <returns>Wert in Millimetern.</returns>
    ''' <remarks></remarks>
    Public Shared Function InchToMillimeters(ByVal inch As Single) As Single
        ' Example: 8.5 inch * 25.4 = 215.9 mm.
        Return inch * MillimeterPerInch
    End Function

    ''' <summary>
    ''' Umrechnung von Millimeter in inch.
    ''' </summary>
    ''' <param name="millimeter">Wert in Millimeter.</param>
    ''' <returns>Wert in inch.</returns>
    ''' <remarks></remarks>
    Public Shared Function MillimetersToInch(ByVal millimeter As Single) As Single
        ' Example: 297 mm / 25.4 ≈ 11.69 inch.
        Return millimeter / MillimeterPerInch
    End Function

    ''' <summary>
    ''' Rechnet ein Wert in Pixel unter einer gegebenen Auflösung in einen Wert in Millimeter um.
    ''' </summary>
    ''' <param name="pixel">Wert in Pixel.</param>
    ''' <param name="resolution">Auflösung in Pixel pro inch.</param>
    ''' <returns>Wert in Millimeter.</returns>
    ''' <remarks></remarks>
    Public Shared Function MillimetersFromPixel(ByVal pixel As Integer, ByVal resolution As Single) As Single
        ' The result is rounded to whole millimetres. Math.Round rounds halves to even, so 2.5
        ' becomes 2. Example: 2480 px at 300 dpi gives 2480 / 300 * 25.4 = 209.97, which
        ' becomes 210 mm. A resolution of 0 throws nothing here; the result is infinity, or
        ' NaN for 0 pixels.
        Return CSng(Math.Round(pixel / resolution * MillimeterPerInch, 0))
    End Function

    ''' <summary>
    ''' Rechnet ein Wert in Millimetern unter einer gegebenen Auflösung in einen Wert in Pixel um.
    ''' </summary>
    ''' <param name="millimeter">Wert in Millimetern.</param>
    ''' <param name="resolution">Auflösung in Pixel pro Zoll.</param>
    ''' <returns>Wert in Pixel.</returns>
    ''' <remarks></remarks>
    Public Shared Function PixelFromMillimeters(ByVal millimeter As Single, ByVal resolution As Single) As Integer
        ' CInt rounds to the nearest integer with halves to even; it does not truncate.
        ' Example: 210 mm at 300 dpi gives 2480.31, which becomes 2480 px. Results outside the
        ' Integer range throw OverflowException.
        Return CInt(millimeter / MillimeterPerInch * resolution)
    End Function

    ''' <summary>
    ''' Ermittelt aus einer Zeichenkette das DIN-Format.
    ''' </summary>
    ''' <param name="str">Zeichenkette.</param>
    ''' <returns>DinFormat, sofern die Zeichenkette einem solchen Format zugewiesen werden kann, andernfalls eine Ausnahme (Exception).</returns>
    ''' <remarks></remarks>
    Public Shared Function StringToDinFormat(ByVal str As String) As DinFormat
        ' The match is exact and case-sensitive. The accepted strings are exactly those
        ' DinFormatToString returns, so the two methods round-trip; "din a4" or "DIN A4 "
        ' throw.
        Select Case str
            Case "Oversized"
                Return DinFormat.Oversized
            Case "DIN A0"
                Return DinFormat.DinA0
            Case "DIN A1"
                Return DinFormat.DinA1
            Case "DIN A2"
                Return DinFormat.DinA2
            Case "DIN A3"
                Return DinFormat.DinA3
            Case "DIN A4"
                Return DinFormat.DinA4
            Case "DIN A5"
                Return DinFormat.DinA5
            Case "DIN A6"
                Return DinFormat.DinA6
            Case "DIN A7"
                Return DinFormat.DinA7
        End Select
        Throw New ArgumentException("Für diese Zeichenkette ist kein DIN-Format verfügbar: " & str, "str")
    End Function

    ''' <summary>
    ''' Ermittelt die Zeichenkette für ein DIN-Format.
    ''' </summary>
    ''' <param name="dinFormat">DIN-Format.</param>
    ''' <returns>Zeichenkette, sofern das Format verfügbar ist, andernfalls eine Ausnahme (Exception).</returns>
    ''' <remarks></remarks>
    Public Shared Function DinFormatToString(ByVal dinFormat As DinFormat) As String
        Select Case dinFormat
            Case DinFormat.Oversized
                Return "Oversized"
            Case DinFormat.DinA0
                Return "DIN A0"
            Case DinFormat.DinA1
                Return "DIN A1"
            Case DinFormat.DinA2
                Return "DIN A2"
            Case DinFormat.DinA3
                Return "DIN A3"
            Case DinFormat.DinA4
                Return "DIN A4"
            Case DinFormat.DinA5
                Return "DIN A5"
            Case DinFormat.DinA6
                Return "DIN A6"
            Case DinFormat.DinA7
                Return "DIN A7"
        End Select
        ' Only reached for integers cast to DinFormat outside -1..7.
        Throw New ArgumentException("Für dieses DIN-Format ist keine Zeichenkette verfügbar: " & dinFormat.ToString(), "dinFormat")
    End Function
#End Region

#Region " Instance "
#Region " Properties "
    ''' <summary>
    ''' Liefert/legt die Breite des Papier-Formats in Millimeter fest.
    ''' </summary>
    ''' <value>Breite in Millimetern.</value>
    ''' <returns>Breite in Millimetern.</returns>
    ''' <remarks></remarks>
    Public Property Width As Single
        Get
            Return _Width
        End Get
        Set(ByVal value As Single)
            ' The allowed range is inclusive: exactly 10 and exactly 10000 are accepted.
            If (value < MinWidth Or value > MaxWidth) Then
                Throw New ArgumentOutOfRangeException("Width", _
                                                      "Der Wert für die Breite eines Papier-Formats in [mm] muss folgender Bedingung genügen: " & _
                                                      "w e [" & MinWidth.ToString & ", " & MaxWidth.ToString & "]")
            End If
            ' The constructors and CopyFrom write _Width directly, so this range check only
            ' applies to assignments through the property.
            _Width = value
        End Set
    End Property
    Private _Width As Single = MinWidth

    ''' <summary>
    ''' Liefert/legt die Höhe des Papier-Formats in Millimeter fest.
    ''' </summary>
    ''' <value>Höhe in Millimetern.</value>
    ''' <returns>Höhe in Millimetern.</returns>
    ''' <remarks></remarks>
    Public Property Height As Single
        Get
            Return _Height
        End Get
        Set(ByVal value As Single)
            ' Inclusive range [10, 10000] mm. As with Width, the constructors and CopyFrom
            ' bypass this check.
            If (value < MinHeight Or value > MaxHeight) Then
                Throw New ArgumentOutOfRangeException("Height", _
                                                      "Der Wert für die Höhe eines Papier-Formats in [mm] muss folgender Bedingung genügen: " & _
                                                      "h e [" & MinHeight.ToString & ", " & MaxHeight.ToString & "]")
            End If
            _Height = value
        End Set
    End Property
    Private _Height As Single = MinHeight

    ''' <summary>
    ''' Liefert/legt die benutzerdefinierte Identifikations-Nummer des Papier-Formats fest.
    ''' </summary>
    ''' <value>Benutzerdefinierte Identifikations-Nummer.</value>
    ''' <returns>Benutzerdefinierte Identifikations-Nummer.</returns>
    ''' <remarks></remarks>
    Public Property Id As Integer
        Get
            Return _Id
        End Get
        Set(ByVal value As Integer)
            ' 0 is both the default and a valid Id; only negative values throw.
            If value < 0 Then
                Throw New ArgumentOutOfRangeException("Id", _
                                                      "Der Wert für eine Identifikations-Nummer muss folgender Bedingung genügen: " & _
                                                      "id ≥ 0")
            End If
            _Id = value
        End Set
    End Property
    Private _Id As Integer = 0

    ''' <summary>
    ''' Liefert/legt den benutzerdefinierten Namen des Papier-Formats fest.
    ''' </summary>
    ''' <value>Benutzerdefinierter Name.</value>
    ''' <returns>Benutzerdefinierter Name.</returns>
    ''' <remarks></remarks>
    Public Property Name As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            ' No check is made here. Nothing is accepted even though the field starts as
            ' String.Empty.
            _Name = value
        End Set
    End Property
    Private _Name As String = String.Empty
#End Region
#End Region

#Region " Methods "
    ''' <summary>
    ''' Erzeugt ein leeres Papier-Format.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Erzeugt ein DIN-Papier-Format.
    ''' </summary>
    ''' <param name="dinFormat">DIN-Format.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal dinFormat As DinFormat)
        ' Fields are set directly, always in portrait orientation, and Id stays 0. Oversized
        ' throws from GetDinWidth before any field is changed.
        Me._Width = PaperFormat.GetDinWidth(dinFormat)
        Me._Height = PaperFormat.GetDinHeight(dinFormat)
        Me._Name = PaperFormat.DinFormatToString(dinFormat)
    End Sub

    ''' <summary>
    ''' Erzeugt eine Kopie eines Papier-Formats.
    ''' </summary>
    ''' <param name="toCopy">Papier-Format, welches kopiert werden soll.</param>
    ''' <remarks></remarks>
    Private Sub New(ByVal toCopy As PaperFormat)
        ' Used only by Clone.
        Me.CopyFrom(toCopy)
    End Sub

    ''' <summary>
    ''' Kopiert ein Papier-Format.
    ''' </summary>
    ''' <param name="toCopy">Papier-Format, welches kopiert werden soll.</param>
    ''' <remarks></remarks>
    Public Sub CopyFrom(ByVal toCopy As PaperFormat)
        If (toCopy Is Nothing) Then
            Throw New ArgumentNullException("toCopy")
        End If

        ' All four fields are copied, including Id, so a clone carries the same identity
        ' number as its source.
        Me._Width = toCopy._Width
        Me._Height = toCopy._Height
        Me._Id = toCopy._Id
        Me._Name = toCopy._Name
    End Sub

    ''' <summary>
    ''' Clont das Papier-Format.
    ''' </summary>
    ''' <returns>Kopie.</returns>
    ''' <remarks></remarks>
    Public Function Clone() As PaperFormat
        ' Returns a separate instance; later assignments to the copy's properties do not
        ' change this one.
        Return New PaperFormat(Me)
    End Function

    ''' <summary>
    ''' Ermittelt eine Ausrichtung für ein gegebenes Format (Breite/Höhe).
    ''' </summary>
    ''' <param name="width">Breite (in Millimeter).</param>
    ''' <param name="height">Höhe (in Millimeter).</param>
    ''' <returns>Ausrichtung.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetAlignment(ByVal width As Single, ByVal height As Single) As Alignment
        ' Strictly greater only: a square format falls through to Portrait.
        If (width > height) Then
            Return Alignment.Landscape

        ElseIf (width < height) Then
            Return Alignment.Portrait

            ' Otherwise: width = height.
        Else
            Return Alignment.Portrait
        End If
    End Function

    ''' <summary>
    ''' Schätzt eine DIN-Format von einem gegebenen Format (Breite/Höhe) ab.
    ''' </summary>
    ''' <param name="width">Breite (in Millimeter).</param>
    ''' <param name="height">Höhe (in Millimeter).</param>
    ''' <returns>DIN-Format oder Oversized.</returns>
    ''' <remarks></remarks>
    Public Shared Function EstimateDinFormat(ByVal width As Single, ByVal height As Single) As DinFormat
        ' With this switch set to False, the estimate always comes from EstimateDinFormatB.
        Dim UseEstimateDinFormatA As Boolean = False

        If (UseEstimateDinFormatA) Then
            Return PaperFormat.EstimateDinFormatA(width, height)
        Else
            Return PaperFormat.EstimateDinFormatB(width, height)
        End If
    End Function

    ''' <summary>
    ''' Only the longer edge counts. Formats are walked from A0 downwards, keeping the smallest
    ''' one whose height, enlarged by 25 %, still exceeds that edge. Example: edge 300 passes A4
    ''' (297 * 1.25 = 371.25) but not A5 (262.5), giving DinA4. Any edge of 1486.25 or more
    ''' stays Oversized.
    ''' </summary>
    Private Shared Function EstimateDinFormatA(ByVal width As Single, ByVal height As Single) As DinFormat
        Dim result As DinFormat = DinFormat.Oversized

        ' Maßgeblich wird nur die größere Seite berechnet.
        Dim edge As Single = Math.Max(width, height)

        ' Std: Verfügbare DIN-Formate werden iterativ/adaptiv durchlaufen.
        For i = LBound(DinHeights) To UBound(DinHeights)
            If (edge < DinHeights(i) * 1.25) Then
                result = CType(i, DinFormat)
            Else
                ' The heights fall with each index, so once one limit fails no smaller format
                ' can pass.
                Exit For
            End If
        Next

        ' OK.
        Return result
    End Function

    ''' <summary>
    ''' With the switch False, the closest format is the one where either single edge differs
    ''' least; the two edges are not combined. For finite input one of the eight formats is
    ''' always returned, never Oversized. Example: 300 x 400 matches A3 (297 x 420) through a
    ''' width difference of 3.
    ''' </summary>
    Private Shared Function EstimateDinFormatB(ByVal width As Single, ByVal height As Single) As DinFormat
        Dim result As DinFormat = DinFormat.Oversized

        ' Die Ausrichtung des gegebenen Formats muss ermittelt und berücksichtigt werden.
        Dim refAlignment As Alignment = PaperFormat.GetAlignment(width, height)

        ' Schalter: Euklid-Abstand verwenden oder nicht.
        Dim UseEuclideanDistance As Boolean = False
        ' Minimaler Differenz-Wert.
        Dim MinDeviation As Double = Double.MaxValue

        ' Für alle gewöhnlichen DIN-Formate.
        For Each CompareDinFormat As DinFormat In GetWellDefinedDinFormats()
            ' Differenzen zwischen den gegebenen und zu vergleichenden Formaten.
            Dim DeltaWidth As Double = System.Math.Abs(width - PaperFormat.GetDinWidth(CompareDinFormat, refAlignment))
            ' Both sides are compared in the input's own orientation, so a landscape input is
            ' matched against landscape DIN sizes.
            Dim DeltaHeight As Double = System.Math.Abs(height - PaperFormat.GetDinHeight(CompareDinFormat, refAlignment))

            ' Maßgeblich sind die Summe der jeweiligen Differenz-Quadrate von Breite & Höhe.
            If (UseEuclideanDistance) Then
                ' Euklid-Abstand
                Dim TempDifference As Double = System.Math.Sqrt((DeltaWidth * DeltaWidth) + (DeltaHeight * DeltaHeight))
                If (TempDifference < MinDeviation) Then
                    ' Minimaler Differenz-Wert:
                    MinDeviation = TempDifference
                    result = CompareDinFormat
                End If

                ' Maßgeblich ist (irgendein, erstbester Wert) der jeweiligen Differenz von Breite / Höhe 
            Else
                ' Each edge is tested on its own, so one close edge decides. Example: 210 x
                ' 1000 gives DinA4 through a width difference of 0. The comparison is strict,
                ' so on a tie the earlier, larger format wins.
                If (DeltaWidth < MinDeviation) Then
                    ' Minimaler Differenz-Wert:
                    MinDeviation = DeltaWidth
                    result = CompareDinFormat
                End If

                If (DeltaHeight < MinDeviation) Then
                    ' Minimaler Differenz-Wert:
                    MinDeviation = DeltaHeight
                    result = CompareDinFormat
                End If
            End If
        Next

        ' OK.
        Return result
    End Function

    ''' <summary>
    ''' Schätzt eine Papier-Format von einem gegebenen Format (Breite/Höhe) ab.
    ''' </summary>
    ''' <param name="width">Breite (in Millimeter).</param>
    ''' <param name="height">Höhe (in Millimeter).</param>
    ''' <returns>Papier-Format oder Nothing.</returns>
    ''' <remarks></remarks>
    Public Shared Function EstimatePaperFormat(ByVal width As Single, ByVal height As Single, ByVal paperFormats As PaperFormat()) As PaperFormat
        ' An empty array returns Nothing. A Nothing element throws NullReferenceException when
        ' its Height is read.
        If (paperFormats Is Nothing) Then
            Throw New ArgumentNullException("paperFormats")
        End If

        Dim result As PaperFormat = Nothing

        ' Die Ausrichtung des gegebenen Formats muss ermittelt und berücksichtigt werden.
        Dim refAlignment As Alignment = PaperFormat.GetAlignment(width, height)

        ' Schalter: Euklid-Abstand verwenden oder nicht.
        Dim UseEuclideanDistance As Boolean = False
        ' Minimaler Differenz-Wert.
        Dim MinDeviation As Double = Double.MaxValue

        ' Für alle gegebenen Papier-Formate.
        For Each CompareFormat As PaperFormat In paperFormats
            ' Format, zu vergleichen in Ausrichtung von ref. Format.
            Dim vergleichsBreite As Single = 0.0F
            Dim vergleichsHöhe As Single = 0.0F
            ' Candidates are expected in portrait orientation: for a landscape input, a
            ' candidate's Height is compared with the input width.
            Select Case refAlignment
                Case Alignment.Landscape
                    vergleichsBreite = CompareFormat.Height
                    vergleichsHöhe = CompareFormat.Width
                Case Alignment.Portrait
                    vergleichsBreite = CompareFormat.Width
                    vergleichsHöhe = CompareFormat.Height
            End Select

            ' Differenzen zwischen den gegebenen und zu vergleichenden Formaten.
            Dim DeltaWidth As Double = System.Math.Abs(width - vergleichsBreite)
            Dim DeltaHeight As Double = System.Math.Abs(height - vergleichsHöhe)

            ' Maßgeblich sind die Summe der jeweiligen Differenz-Quadrate von Breite & Höhe.
            If (UseEuclideanDistance) Then
                ' Euklid-Abstand
                Dim TempDifference As Double = System.Math.Sqrt((DeltaWidth * DeltaWidth) + (DeltaHeight * DeltaHeight))
                If (TempDifference < MinDeviation) Then
                    ' Minimaler Differenz-Wert:
                    MinDeviation = TempDifference
                    result = CompareFormat
                End If

                ' Maßgeblich ist (irgendein, erstbester Wert) der jeweiligen Differenz von Breite / Höhe 
            Else
                ' Single-edge rule as in EstimateDinFormatB. Because the comparison is strict,
                ' the first of several equally close entries in array order wins.
                If (DeltaWidth < MinDeviation) Then
                    ' Minimaler Differenz-Wert:
                    MinDeviation = DeltaWidth
                    result = CompareFormat
                End If

                If (DeltaHeight < MinDeviation) Then
                    ' Minimaler Differenz-Wert:
                    MinDeviation = DeltaHeight
                    result = CompareFormat
                End If
            End If
        Next

        ' OK.
        Return result
    End Function

    ''' <summary>
    ''' Ermittelt alle gewöhnlichen DIN-Papier-Formate.
    ''' </summary>
    ''' <returns>Alle gewöhnlichen DIN-Papier-Formate.</returns>
    ''' <remarks></remarks>
    Private Shared Function GetWellDefinedDinFormats() As DinFormat()
        ' A new array is built on each call, in A0..A7 order. This order sets the tie rule in
        ' EstimateDinFormatB.
        Return {DinFormat.DinA0, _
                DinFormat.DinA1, _
                DinFormat.DinA2, _
                DinFormat.DinA3, _
                DinFormat.DinA4, _
                DinFormat.DinA5, _
                DinFormat.DinA6, _
                DinFormat.DinA7}
    End Function

    ''' <summary>
    ''' Zeigt an, ob ein DIN-Format gewöhnlich ist.
    ''' </summary>
    ''' <param name="dinFormat">DIN-Format.</param>
    ''' <returns>Gewöhnlich ist oder nicht.</returns>
    ''' <remarks></remarks>
    Public Shared Function IsWellDefined(ByVal dinFormat As DinFormat) As Boolean
        Select Case dinFormat

            ' Well defined.
            Case DinFormat.DinA0, _
                DinFormat.DinA1, _
                DinFormat.DinA2, _
                DinFormat.DinA3, _
                DinFormat.DinA4, _
                DinFormat.DinA5, _
                DinFormat.DinA6, _
                DinFormat.DinA7
                Return True

            Case Else
        End Select
        ' Oversized and any integer outside 0..7 end up here.
        Return False
    End Function

    ''' <summary>
    ''' Zeigt an, ob ein Papier-Format einem DIN-Format entspricht.
    ''' </summary>
    ''' <param name="paperFormat">Papier-Format.</param>
    ''' <returns>Entspricht oder nicht.</returns>
    ''' <remarks></remarks>
    Public Shared Function IsDin(ByVal paperFormat As PaperFormat) As Boolean
        ' Uses the exact match of GetDinFormat, with no tolerance.
        If (paperFormat Is Nothing) Then
            Throw New ArgumentNullException("paperFormat")
        End If

        ' Well defined.
        Return (Not PaperFormat.GetDinFormat(paperFormat.Width, paperFormat.Height) = DinFormat.Oversized)
    End Function

    ''' <summary>
    ''' Ermittelt das DIN-Format zu einem gegebenen Format (Breite/Höhe), oder Oversized.
    ''' </summary>
    ''' <param name="width">Breite (in Millimeter).</param>
    ''' <param name="height">Höhe (in Millimeter).</param>
    ''' <returns>DIN-Format oder Oversized.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDinFormat(ByVal width As Single, ByVal height As Single) As DinFormat
        Dim format As DinFormat = DinFormat.Oversized

        ' Die Ausrichtung des gegebenen Formats muss ermittelt und berücksichtigt werden.
        Dim refAlignment As Alignment = PaperFormat.GetAlignment(width, height)
        Dim WellDefinedDinFormats As DinFormat() = PaperFormat.GetWellDefinedDinFormats()

        ' Floats are compared for exact equality. Example: 210 x 297 and 297 x 210 both give
        ' DinA4, but 210 x 297.5 gives Oversized. A square never matches. The first match is
        ' returned, and no two table entries share both edges.
        For Each WellDefinedDinformat As DinFormat In WellDefinedDinFormats
            ' Das Format des zu vergleichenden DIN-Formats muss in der Ausrichtung des gegebenen Formats liegen.
            If (width = PaperFormat.GetDinWidth(WellDefinedDinformat, refAlignment) And _
                height = PaperFormat.GetDinHeight(WellDefinedDinformat, refAlignment)) Then
                format = WellDefinedDinformat
                Exit For
            End If
        Next

        ' OK.
        Return format
    End Function
#End Region
End Class

''' <summary>
''' Ausrichtung eines Papier-Formats.
''' </summary>
''' <remarks></remarks>
Public Enum Alignment As Integer
    ''' <summary>
    ''' 0 is the default of an unassigned Alignment, so such a variable reads as Landscape.
    ''' </summary>
    Landscape = 0
    Portrait = 1
End Enum

''' <summary>
''' DIN-Formate.
''' </summary>
''' <remarks></remarks>
Public Enum DinFormat As Integer
    ''' <summary>
    ''' A0..A7 must stay 0..7, because they index DinWidths and DinHeights directly.
    ''' </summary>
    Oversized = -1
    DinA0 = 0
    DinA1 = 1
    DinA2 = 2
    DinA3 = 3
    DinA4 = 4
    DinA5 = 5
    DinA6 = 6
    DinA7 = 7
End Enum
