Namespace objetos
    ''' <summary>
    ''' A person found by the name search: the id and name of Clase, plus both surnames.
    ''' </summary>
    Public Class Personas
        Inherits Clase
        Private _paterno As String
        Private _materno As String

        Public Sub New(ByVal pid As Integer, ByVal pnombre As String, ByVal ppaterno As String, ByVal pmaterno As String)
            MyBase.New(pid, pnombre)
            _paterno = ppaterno
            _materno = pmaterno
        End Sub

        Public ReadOnly Property paterno() As String
            Get
                Return _paterno
            End Get
        End Property

        Public ReadOnly Property materno() As String
            Get
                Return _materno
            End Get
        End Property
    End Class
End Namespace
