' Stand-in for smaller parts of the application framework: string helpers
' (MicroFour.StrataFrame.Strings), the common message repository lookup
' (MicroFour.StrataFrame.Extensibility.BusinessObjects) and the editor attribute of the
' business object fields (MicroFour.StrataFrame.UI.Windows.Forms).

Namespace MicroFour.StrataFrame.Strings

    Public Module StringBasics

        ''' <summary>The path with a directory separator at its end.</summary>
        Public Function AddBS(ByVal path As String) As String
            If path Is Nothing Then path = ""
            If path.EndsWith(System.IO.Path.DirectorySeparatorChar) OrElse path.EndsWith("\") Then Return path
            Return path & System.IO.Path.DirectorySeparatorChar
        End Function

    End Module

End Namespace

Namespace MicroFour.StrataFrame.Extensibility.BusinessObjects

    Public NotInheritable Class DTEMessageProjects

        Private Sub New()
        End Sub

        ''' <summary>The key of the common message repository: the project of type 1.</summary>
        Public Shared Function GetCommonRepositoryPrimaryKey() As Integer
            Dim cmd = Data.DataLayer.CreateCommand("SELECT prj_pk FROM MessageProjects WHERE prj_type = 1 ORDER BY prj_pk")
            Return CInt(Data.DataLayer.ExecuteScalar("StrataFrame", cmd))
        End Function

    End Class

End Namespace

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    <AttributeUsage(AttributeTargets.Property)>
    Public Class BusinessFieldDisplayInEditorAttribute
        Inherits Attribute
    End Class

End Namespace
