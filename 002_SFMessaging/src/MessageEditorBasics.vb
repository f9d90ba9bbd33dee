Imports System.IO
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Messaging
Imports MicroFour.StrataFrame.Strings
Imports MicroFour.StrataFrame

#Region " MessageEditorBasics "

''' <summary>
''' Provides a container class for housing routines used by the messaging 
''' project editor forms.
''' </summary>
''' <remarks>This class only uses SHARED members.</remarks>
Public NotInheritable Class MessageEditorBasics

    ''' <summary>
    ''' Prevents instances of the class from being created.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()
    End Sub

#Region " Data Variables for Copy/Paste"

    'variables used by the copy and paste portion 
    Private Shared _CopyMessagePK As Integer = -1

    ''' <summary>
    ''' Gets or sets the shared record pk that is being used for the copy & paste 
    ''' operation for the editor.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Shared Property CopyMessagePK() As Integer
        Get
            Return _CopyMessagePK
        End Get
        Set(ByVal Value As Integer)
            _CopyMessagePK = Value
        End Set
    End Property

    ''' <summary>
    ''' Indicates whether or not a message is set in the copy data process.
    ''' </summary>
    ''' <value></value>
    ''' <returns>A Boolean value.</returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property CopyMessageExists() As Boolean
        Get
            ' -1 is the "nothing copied" marker, so any primary key of zero or more counts as
            ' a pending copy.
            Return _CopyMessagePK > -1
        End Get
    End Property

#End Region

#Region " CopyMessage "

    ''' <summary>
    ''' Copies the data record from one language to a record of an entirely 
    ''' different language.
    ''' </summary>
    ''' <param name="SourceMessagePK">The pk of the message to copy.</param>
    ''' <param name="DestinationProjectPK">The pk of the project to copy 
    ''' the message to.</param>
    ''' <param name="DestinationLanguage">The specific language to copy the 
    ''' message to.</param>
    ''' <returns>Returns a boolean value.  TRUE if the copy operation was 
    ''' successful.  FALSE indicates a problem with the copy.</returns>
    ''' <remarks></remarks>
    Public Shared Function CopyMessage(ByVal SourceMessagePK As Integer, ByVal DestinationProjectPK As Integer, ByVal DestinationLanguage As Integer) As Boolean

        ' ObjMessage both looks up the source and holds the new row. The source values are
        ' read from the returned table, ObjData, not from the object's current row.
        Dim ObjMessage As New MessageItemsBO
        Dim TempKey As String = ""
        Dim MessageIteration As Integer = 0
        Dim Result As Boolean = True
        Dim DataRow As DataRow
        Dim ObjData As DataTable = ObjMessage.GetByPrimaryKey(SourceMessagePK)

        'check the return of the resultset
        If ObjData.Rows.Count = 0 Then
            ' This clears any pending copy, so CopyMessageExists reports False after a source
            ' lookup finds nothing.
            _CopyMessagePK = -1
            Return False
        End If

        'read the first row of the set.
        DataRow = ObjData.Rows(0)

        'set the copied properties of the record
        ObjMessage.NewRow()

        With ObjMessage

            .msg_prj_pk = DestinationProjectPK
            ' The copy is stamped as newly created and modified. The source dates are not
            ' carried over.
            .msg_created = Date.Now
            .msg_custombuttons = CStr(DataRow.Item("msg_custombuttons"))
            .msg_function = CInt(DataRow.Item("msg_function"))
            .msg_height = CInt(DataRow.Item("msg_height"))
            .msg_icon = CInt(DataRow.Item("msg_icon"))
            .msg_type = CType(CInt(DataRow.Item("msg_type")), MessageItemType)

            ' This tries the source key first, then adds a numeric suffix until the key is
            ' free in the destination language. For example, if "Save" and "Save_1" are taken,
            ' the copy gets "Save_2". Only the destination language is checked, and each try
            ' runs one count query.
            Do
                If MessageIteration = 0 Then
                    TempKey = CStr(DataRow.Item("msg_key"))
                Else
                    TempKey = CStr(DataRow.Item("msg_key")) & "_" & MessageIteration.ToString()
                End If
                'if the count regarding the message key is 0, then stop iterating.
                If ObjMessage.GetKeyCount(TempKey, DestinationLanguage) = 0 Then
                    Exit Do
                End If
                MessageIteration += 1
            Loop
            .msg_key = TempKey
            .msg_language = DestinationLanguage
            .msg_modified = Date.Now
            .msg_sound = CInt(DataRow.Item("msg_sound"))
            .msg_text = CStr(DataRow.Item("msg_text"))
            .msg_timeout = CInt(DataRow.Item("msg_timeout"))
            .msg_title = CStr(DataRow.Item("msg_title"))
            .msg_width = CInt(DataRow.Item("msg_width"))

            'This test to see if the event id already exists for the language.
            'If the evnet id is in existence, we obtain the next valid id to save
            'the data to the database with.
            If ObjMessage.GetEventIDCount(CInt(DataRow.Item("msg_event")), DestinationLanguage) = 0 Then
                .msg_event = CInt(DataRow.Item("msg_event"))
            Else
                .msg_event = ObjMessage.GetNextEventID()
            End If

        End With

        'if this value is not saved, then set the result from the shared
        'function to false.  This will indicate that the copy failed.
        If ObjMessage.Save <> SaveUndoResult.Success Then Result = False

        ObjMessage.Dispose()

        Return Result

    End Function

#End Region

#Region" GenerateXMLDocuments "

    ''' <summary>
    ''' Generates an XML document that contains all of the messages for 
    ''' the current project that is passed in.  If multiple languages 
    ''' exist for the project that is passed in, seperate XML documents 
    ''' will be generated for each language.
    ''' </summary>
    ''' <param name="ProjectPK">Project Primary Key</param>
    ''' <param name="CurrentLanguageText"> The current language name.</param>
    ''' <param name="CurrentCodePage">Used for the single language option save</param>
    ''' <param name="Silent">When TRUE, all languages are generated without prompting.</param>
    ''' <returns>Returns a Boolean value that determines if messages have been
    ''' saved in XML format.</returns>
    ''' <remarks></remarks>
    Public Shared Function GenerateXMLDocuments(ByVal ProjectPK As Integer, ByVal CurrentLanguageText As String, ByVal CurrentCodePage As Integer, ByVal Silent As Boolean) As Boolean

        '-- local variables for this routine
        Dim ObjMessage As MessageItemsBO
        Dim Msg As New MessageItem
        Dim ObjMessages As New MessageItemsBO
        Dim ObjLanguages As New MessageLanguagesBO
        Dim ObjProjects As New MessageProjectsBO
        Dim LanguageCode As Integer

        '-- variables used in our XML generation process
        Dim ProjectLanguages() As Integer = New Integer() {}
        Dim OutputPath As String = ""
        Dim Result As Boolean = True
        Dim MessageResult As MessageFunctionType

        'set default message properties
        With Msg
            ' The button order sets the result. The first button returns Custom1 (all
            ' languages), the second returns Custom2 (current language only), and the third
            ' returns Custom3 (cancel). Reordering these captions changes what each choice
            ' does.
            .ButtonCaptions = "&All Languages;" & CurrentLanguageText & ";&Cancel"
            .EventID = 1
            .MessageFunctionality = MessageFunction.CustomButtons
            .MessageHeight = MessageHeightSize.SmallHeight
            .MessageWidth = MessageWidthSize.SmallWidth
            .MessageIcon = MessagingIcon.Generic
            .MessageSound = MessagingSounds.Question
            .Text = "This will generate an XML document that houses all of the messages " & _
            "for the current project.  If more than one language with messages exists, " & _
            "an XML document will be created for each language." & vbCrLf & vbCrLf & _
            "To create the localization XML documents, choose an item below " & _
            "that indicates which languages should be created."
            .TimeOut = 0
            .Title = "Generate Localization XML Documents"
        End With

        '-- basically we first create a pop-up message window to ask
        '-- the user about the output procedures they would like to choose.
        '-- after the answer is given, we retrieve the appropriate languages
        '-- (all available languages or the current one selected) and cycle
        '-- through the destination folder specified for the project to fill 
        '-- in XML documents for each language.
        If Silent = False Then
            MessageResult = MessageForm.ShowMessage(Msg)
        Else
            ' A silent call behaves as if the first button was chosen, so every language with
            ' messages is exported.
            MessageResult = MessageFunctionType.Custom1
        End If

        'we cancel the operation.
        If MessageResult = MessageFunctionType.Custom3 Then
            Result = False
        End If

        If Result Then

            ' Any result other than Custom1 or Custom2 leaves ProjectLanguages empty. The loop
            ' then writes no message files, but the language file and the success alert still
            ' follow.
            Select Case MessageResult
                Case Is = MessageFunctionType.Custom1

                    'need to get all assigned language code pages.
                    'we use a special shared function to get the language
                    'numbers.
                    ProjectLanguages = ObjMessages.GetAllCodePages(ProjectPK)

                Case Is = MessageFunctionType.Custom2

                    'need to set the array accordingly (single member)
                    ProjectLanguages = New Integer(0) {}
                    ProjectLanguages(0) = CurrentCodePage

            End Select

            '-- get BO's filled with information
            ObjProjects.FillByPrimaryKey(ProjectPK)
            ObjLanguages.FillByParentPrimaryKey(ProjectPK)
            ObjMessages.FillAll(ProjectPK)
            ' File names are concatenated directly onto OutputPath below.
            OutputPath = StringBasics.AddBS(ObjProjects.prj_outputpath)

            '-- no need if the directory does not exist.
            If Directory.Exists(OutputPath) = False Then

                '-- setting result to False reports that the XML
                '-- documents were not generated.

                If Silent = False Then
                    InfoBox.ErrorBox("Invalid Output Path", "The path [" & OutputPath & "] no longer exists.  XML " & _
                    "documentation generation halted.")
                End If
                Result = False

            Else

                ' Each code from ProjectLanguages produces its own file. If a code is
                ' repeated, its file is written again.
                For Each LanguageCode In ProjectLanguages

                    If ObjProjects.prj_includecommon = True Then
                        'fill the object
                        ObjMessage = New MessageItemsBO
                        ' For each language, that language's common-repository messages are
                        ' copied into ObjMessages. Each language file then holds the project's
                        ' messages together with those common ones.
                        ObjMessage.FillAll(ObjProjects.GetCommonRepositoryPrimaryKey(), LanguageCode)
                        'copy messages out of the common repository
                        ObjMessages.CopyDataFrom(ObjMessage, BusinessCloneDataType.All)

                        ObjMessage.Dispose()
                    End If

                    '-- filter the message object to the according language
                    '-- export the data content to an XML document with the same name
                    ObjMessages.Filter = "msg_language=" & LanguageCode.ToString()
                    ObjMessages.CurrentDataTable.DefaultView.ToTable("Messages").WriteXml(OutputPath & "Messages_" & _
                    LanguageCode.ToString & ".XML", XmlWriteMode.WriteSchema)

                Next

                'save language table in seperate format to the project folder
                ObjLanguages.CurrentDataTable.WriteXml(OutputPath & "Message_Languages.xml", XmlWriteMode.WriteSchema)

                If Silent = False Then
                    InfoBox.AlertBox("XML Generation Successful", "Documents saved to " & OutputPath & ".", Nothing, Nothing, InfoBox.AlertBoxSettings.CardinalPosition, MessagingIcon.Information_Large)
                End If

            End If

        End If

        'dispose of objects
        ObjProjects.Dispose()
        ' ObjMessages also holds the common rows copied into it, so disposing it releases
        ' those too.
        ObjMessages.Dispose()
        ObjLanguages.Dispose()

        Return Result

    End Function

#End Region

    ''' <summary>
    ''' Converts the array of string data values into integer values.
    ''' </summary>
    ''' <param name="Languages">Array to convert.</param>
    ''' <returns>Function returns an array of integer values.</returns>
    ''' <remarks></remarks>
    Public Shared Function ConvertLanguageArray(ByRef Languages() As String) As Integer()

        Dim i As Integer
        Dim LanguageCodes() As Integer = New Integer() {}

        ' When the input is empty, ReDim to -1 gives a zero-length array and the loop is
        ' skipped.
        ReDim LanguageCodes(Languages.Length - 1)
        For i = 0 To Languages.Length - 1

            ' Integer.Parse throws on text that is not numeric or is outside the Integer
            ' range, and nothing here catches it. So one bad entry fails the whole conversion.
            LanguageCodes(i) = Integer.Parse(Languages(i))

        Next

        Return LanguageCodes

    End Function

End Class

#End Region
