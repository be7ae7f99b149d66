' Stand-in for the activation server behind PiratedKeyCheck (com.galriro.activation.Activation).
' It always refuses: no key passes it.
Namespace com.galriro.activation

    Public Class Activation
        Public Property Timeout As Integer

        Public Function CheckRegistration(ByVal productCode As String, ByVal name As String, ByVal key As String) As String
            Return "Fail"
        End Function
    End Class

End Namespace
