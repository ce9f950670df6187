''' <summary>
''' Holds one selection as a mutable value: its mode, type, two positions, rectangle, size and
''' angle. Being a structure, a copy is taken on assignment or when passed by value, and changing
''' that copy leaves the original alone. Equality is by value over all seven fields, and both
''' operators route through the typed Equals, so every comparison path gives the same answer.
''' </summary>
Public Structure Selection : Implements IEquatable(Of Selection)

#Region "Attributes"

    Private _SelectionType As SelectionType
    Private _Pos1 As MPoint
    Private _Pos2 As MPoint
    Private _Rectangle As MRectangle
    Private _SelectionMode As SelectionMode
    Private _Size As MSize
    Private _Angle As Single

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Only the mode is set here; every other field keeps its default, so two selections built with
    ''' the same mode compare equal until one of them is changed.
    ''' </summary>
    Public Sub New(selectionMode As SelectionMode)
        ' Übernehme den Konstruktorparameter
        Me.SelectionMode = selectionMode
    End Sub

#End Region

#Region "Properties"

    Public Property SelectionType As SelectionType
        Get
            Return _SelectionType
        End Get
        Set(value As SelectionType)
            _SelectionType = value
        End Set
    End Property

    Public Property Pos1 As MPoint
        Get
            Return _Pos1
        End Get
        Set(value As MPoint)
            _Pos1 = value
        End Set
    End Property

    Public Property Pos2 As MPoint
        Get
            Return _Pos2
        End Get
        Set(value As MPoint)
            _Pos2 = value
        End Set
    End Property

    Public Property Rectangle As MRectangle
        Get
            Return _Rectangle
        End Get
        Set(value As MRectangle)
            _Rectangle = value
        End Set
    End Property

    Public Property SelectionMode As SelectionMode
        Get
            Return _SelectionMode
        End Get
        Set(value As SelectionMode)
            _SelectionMode = value
        End Set
    End Property

    Public Property Size As MSize
        Get
            Return _Size
        End Get
        Set(value As MSize)
            _Size = value
        End Set
    End Property

    Public Property Angle As Single
        Get
            Return _Angle
        End Get
        Set(value As Single)
            _Angle = value
        End Set
    End Property

#End Region

#Region "Methoden und Funktionen"

    ''' <summary>
    ''' Anything that is not a Selection, including Nothing, yields False; a boxed Selection is
    ''' unboxed and handed to the typed overload below.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        ' Wenn der Typ nicht passt, ist es direkt falsch
        If Not TypeOf obj Is Selection Then Return False
        ' Castet das Objekt und ruft die typsichere Methode auf
        Return Equals(DirectCast(obj, Selection))
    End Function

    Public Overloads Function Equals(ByVal other As Selection) As Boolean _
                     Implements IEquatable(Of Selection).Equals
        ' Prüfe die einzelnen Properties
        If Me._SelectionMode <> other._SelectionMode Then Return False
        ' Fields are checked one by one and the first difference returns False at once, so the
        ' order only affects speed, not the result.
        If Me._SelectionType <> other._SelectionType Then Return False
        If Me._Pos1 <> other._Pos1 Then Return False
        If Me._Pos2 <> other._Pos2 Then Return False
        If Me._Rectangle <> other._Rectangle Then Return False
        If Me._Size <> other._Size Then Return False
        ' The angle is compared exactly with no tolerance, so 0.1 and 0.1000001 count as
        ' different, and a NaN angle never equals anything, itself included.
        If Me._Angle <> other._Angle Then Return False
        ' Alle Daten passen, treffe die Entscheidung
        Return True
    End Function

    ''' <summary>
    ''' Both operators only forward to Equals, so they cannot drift apart from it.
    ''' </summary>
    Public Overloads Shared Operator =(selectionA As Selection, selectionB As Selection) As Boolean
        ' Gib einfach das Ergebnis der Equals-Methode zurück
        Return selectionA.Equals(selectionB)
    End Operator

    Public Overloads Shared Operator <>(selectionA As Selection, selectionB As Selection) As Boolean
        ' Gib das Gegenteil des Ergebnisses der Equals-Methode zurück
        Return Not selectionA.Equals(selectionB)
    End Operator

#End Region

End Structure
