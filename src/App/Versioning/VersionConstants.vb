Namespace App.Versioning
    Friend Class VersionConstants
        Friend Const AssemblyVersion As String = "6.9.3.0"
        ''' <summary>
        ''' Three-part value, kept apart from AssemblyVersion so each can change independently.
        ''' </summary>
        Friend Const FormatVersion As String = "6.2.0"
    End Class

End Namespace
