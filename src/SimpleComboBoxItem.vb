' Pairs an integer with display text, so that list controls that show ToString display the text
' while calling code reads back the number.
Option Strict On
Option Explicit On

Friend Class SimpleComboboxItem
    Friend Sub New(ByVal Number As Integer, ByVal Name As String)
        Me.Number = Number
        Me.Name = Name
    End Sub

    Private strName As String
    Private intNumber As Integer

    Friend Property Name() As String
        Get
            Return Me.strName
        End Get
        Set(ByVal value As String)
            Me.strName = value
        End Set
    End Property

    Friend Property Number() As Integer
        Get
            Return Me.intNumber
        End Get
        Set(ByVal value As Integer)
            Me.intNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Name unchanged, so an item built with Nothing as its name yields Nothing here.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.Name
    End Function
End Class
