' STAND-IN: the application's string decoder, which an obfuscator put into it, is not part of this
' source. By the project's rule the strings and resource names hidden behind it stay hidden: this
' stand-in decodes nothing and only lets App build.

''' <summary>
''' Stand-in for the obfuscator's decoder of hidden strings; it refuses every id.
''' </summary>
Friend NotInheritable Class KeyResolver

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Always throws: the hidden strings are not decoded here.
    ''' </summary>
    Friend Shared Function LjXy6yxO5S(ByVal id As Integer) As String
        Throw New NotSupportedException("Hidden string " & id & " is not decoded: KeyResolver is a stand-in.")
    End Function

End Class
