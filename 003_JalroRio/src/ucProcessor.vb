''' <summary>
''' User control that shows a c.RegisterProcessor's name, processor ID and UUID in text boxes.
''' Without an argument the constructor builds its own instance from Nothing; otherwise it wraps the
''' given one. Setting Processor or calling ReadValues copies the values into the text boxes, and
''' ReadValues first tells the instance to reload. Log reads and writes the wrapped instance's log,
''' and both properties stay out of the designer's property grid.
''' </summary>
Public Class ucProcessor


    ''' <summary>Erzeugt eine neue Instanz der Klasse <c>ucProcessor</c></summary>
    Public Sub New()
        InitializeComponent()
        Me._Processor = New c.RegisterProcessor(Nothing)
    End Sub

    ''' <summary>Erzeugt eine neue Instanz der Klasse <c>ucProcessor</c></summary>
    Public Sub New(ByVal Processor As c.RegisterProcessor)
        InitializeComponent()
        Me._Processor = Processor
    End Sub

    Private _Processor As c.RegisterProcessor

    <System.ComponentModel.Browsable(False)> _
    Public Property Processor As c.RegisterProcessor
        Get
            Return Me._Processor
        End Get
        Set(ByVal Value As c.RegisterProcessor)
            Me._Processor = Value
            Daten_Schreiben()
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property Log As c.LogWriter
        Get
            Return _Processor.Log
        End Get
        Set(ByVal value As c.LogWriter)
            _Processor.Log = value
        End Set
    End Property

    Public Sub ReadValues()
        Me._Processor.ReadValues()
        Daten_Schreiben()
    End Sub

    Private Sub Daten_Schreiben()
        With _Processor
            Me.txtName.Text = .Name
            Me.txtProcessorID.Text = .ProcessorID
            Me.txtUUID.Text = .UUID
        End With
    End Sub

End Class
