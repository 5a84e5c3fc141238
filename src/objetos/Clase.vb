' Holds an integer id and a name string as a mutable pair, set together by the constructor and
' later read or replaced through two properties with no checks.
Namespace objetos
    Public Class Clase
        Private _id As Integer
        Private _nombres As String

        ''' <summary>
        ''' Both arguments are stored as given, so a Nothing name stays Nothing.
        ''' </summary>
        Public Sub New(ByVal pid As Integer, ByVal pnombre As String)
            _id = pid
            _nombres = pnombre
        End Sub

        Public Property id() As Integer
            Get
                Return _id
            End Get
            Set(ByVal Value As Integer)
                _id = Value
            End Set
        End Property

        Public Property nombres() As String
            Get
                Return _nombres
            End Get
            Set(ByVal Value As String)
                _nombres = Value
            End Set
        End Property
    End Class
End Namespace
