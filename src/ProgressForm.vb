''' <summary>
''' Exposes the form caption, a label, and a progress bar's range and position as plain properties,
''' so callers can report progress without touching the controls. Min and Max pass straight through
''' to the bar, while Value is kept inside the bar's current range.
''' </summary>
Public Class ProgressForm

    Public Property title() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
        End Set
    End Property

    Public Property Label() As String
        Get
            Return Me.Label1.Text
        End Get
        Set(ByVal Value As String)
            Me.Label1.Text = Value
        End Set
    End Property

    Public Property Min() As Integer
        Get
            Return Me.ProgressBar1.Minimum
        End Get
        Set(ByVal Value As Integer)
            Me.ProgressBar1.Minimum = Value
        End Set
    End Property

    Public Property Max() As Integer
        Get
            Return Me.ProgressBar1.Maximum
        End Get
        Set(ByVal Value As Integer)
            Me.ProgressBar1.Maximum = Value
        End Set
    End Property

    Public Property Value() As Integer
        Get
            Return Me.ProgressBar1.Value
        End Get
        Set(ByVal Value As Integer)
            ' The WinForms ProgressBar throws when given a value outside Minimum..Maximum, so
            ' out-of-range input is clamped instead. With a range of 0..100, setting 150 stores
            ' 100 and setting -5 stores 0.
            If Value < Me.ProgressBar1.Minimum Then
                Me.ProgressBar1.Value = Me.ProgressBar1.Minimum
                Exit Property
            End If
            If Value > Me.ProgressBar1.Maximum Then
                Me.ProgressBar1.Value = Me.ProgressBar1.Maximum
                Exit Property
            End If
            Me.ProgressBar1.Value = Value
        End Set
    End Property

End Class
