' Stand-in for the application framework's list population (MicroFour.StrataFrame.UI): a list or
' combo names a business object type and one of its fill methods ("Name;Type1,Type2"); the list
' raises ListPopulating for the parameters, runs the method and shows the rows.
Imports System.Reflection
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI

    Public Enum ListPopulationType
        Enumeration
        UsingEnum
        SpecificEnumType
        UsingBOMethod
        BusinessObjectMethod
        BusinessObject
        DataSource
        Database
    End Enum

    Public Enum ListViewColumnPopulationType
        None
        FormattedString
        PopulatedThroughEvent
        ColumnEvaluatedEvent
        [Event]
    End Enum

    ''' <summary>FormLoad (the default) fills the list when its window opens; None and Never leave it to Requery.</summary>
    Public Enum PopulateOnLoadOptions
        FormLoad
        None
        Never
    End Enum

    Public Enum ThemedGroupBoxTitleType
        [Default]
        None
        Narrow
        Small
        SeparatorAccent
        TextOnly
        Heading
    End Enum

    Public Enum CloseButtonType
        [Default]
        None
    End Enum

    Public Enum MinimizeButtonType
        [Default]
        None
    End Enum

    Public Enum MinimizeBodyBehaviorType
        HideBody
    End Enum

    Public Enum WizardNavigationButtons
        FinishButton
        Cancel
    End Enum

    Public Enum WizardNavigationButtonStatus
        Normal
        Enabled
        Disabled
    End Enum

    Public Enum WizardPageDisplayStyle
        Watermark
        Aero7
    End Enum

    Public Enum WizardPageNavigationType
        Normal
        NextOnly
    End Enum

    Public Enum WizardPageType
        Welcome
        Interior
        ExtWelcome
        ExtInterior
    End Enum

    Public Enum ProgressIndicatorBackgroundStyle
        [Default]
        Image
    End Enum

    Public Enum ProgressIndicatorItemType
        Section
        Title
    End Enum

    Public Class ListPopulatingParameter
        Public Property Value As Object
        Public Property ParameterType As Type
    End Class

    Public Class ListPopulatingEventArgs
        Inherits EventArgs
        Public ReadOnly Property Parameters As New List(Of ListPopulatingParameter)
    End Class

    Public Class ListPopulationSettings
        Public Property BusinessObjectType As String = ""
        Public Property FormatString As String = ""
        Public Property DropDownFormatString As String = ""
        Public Property MethodToExecute As String = ""
        Public Property ValueMember As String = ""
        Public ReadOnly Property DisplayFieldNames As New List(Of String)

        ''' <summary>The row's display fields put into FormatString ({0}, {1}, ...).</summary>
        Public Function FormatRow(ByVal format As String, ByVal row As DataRow) As String
            Dim values = DisplayFieldNames.Select(Function(f) If(row.Table.Columns.Contains(f), row(f), Nothing)).ToArray()
            If String.IsNullOrEmpty(format) Then format = "{0}"
            Return String.Format(format, values)
        End Function

        ''' <summary>
        ''' Creates the business object, lets the caller fill the method's parameters (ListPopulating)
        ''' and runs the method; the object then holds the rows to show.
        ''' </summary>
        Public Function Execute(ByVal raiseListPopulating As Action(Of ListPopulatingEventArgs)) As BusinessLayer
            Dim boType = FindType(BusinessObjectType)
            Dim bo = CType(Activator.CreateInstance(boType), BusinessLayer)
            Dim parts = MethodToExecute.Split(";"c)
            Dim typeNames = If(parts.Length > 1, parts(1).Split(","c).Select(Function(t) t.Trim()).Where(Function(t) t.Length > 0).ToArray(), New String() {})
            Dim e As New ListPopulatingEventArgs()
            For Each name In typeNames
                e.Parameters.Add(New ListPopulatingParameter With {.ParameterType = FindType(name)})
            Next
            raiseListPopulating(e)
            Dim types = e.Parameters.Select(Function(p) p.ParameterType).ToArray()
            Dim method = boType.GetMethod(parts(0).Trim(), BindingFlags.Public Or BindingFlags.Instance, Nothing, types, Nothing)
            If method Is Nothing Then Throw New MissingMethodException(boType.FullName, MethodToExecute)
            Dim args = e.Parameters.Select(Function(p) ConvertTo(p.Value, p.ParameterType)).ToArray()
            method.Invoke(bo, args)
            Return bo
        End Function

        Private Shared Function ConvertTo(ByVal value As Object, ByVal type As Type) As Object
            If value Is Nothing OrElse type.IsInstanceOfType(value) Then Return value
            If type.IsEnum Then Return [Enum].ToObject(type, value)
            Return Convert.ChangeType(value, type)
        End Function

        ''' <summary>A type by its full name in any loaded assembly.</summary>
        Public Shared Function FindType(ByVal name As String) As Type
            Dim found = Type.GetType(name)
            If found IsNot Nothing Then Return found
            For Each asm In AppDomain.CurrentDomain.GetAssemblies()
                found = asm.GetType(name)
                If found IsNot Nothing Then Return found
            Next
            Throw New TypeLoadException("Type " & name & " is not loaded.")
        End Function
    End Class

    Public Class ListViewPopulationColumn
        Public Property FormatString As String = ""
        Public Property PopulationType As ListViewColumnPopulationType
    End Class

    Public Class ListViewPopulationColumnCollection
        Inherits List(Of ListViewPopulationColumn)

        Public Overloads Sub Add(ByVal formatString As String, ByVal type As ListViewColumnPopulationType)
            Add(New ListViewPopulationColumn With {.FormatString = formatString, .PopulationType = type})
        End Sub
    End Class

    Public Class ListViewPopulationSettings
        Inherits ListPopulationSettings
        Public ReadOnly Property FormatColumns As New ListViewPopulationColumnCollection
    End Class

End Namespace
