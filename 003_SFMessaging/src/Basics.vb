''' <summary>
''' Holds shared text and image helpers; the class cannot be inherited and has only shared members.
''' </summary>
Public NotInheritable Class Basics

    ''' <summary>
    ''' One control is reused by every call, and each call overwrites its content with the new
    ''' input.
    ''' </summary>
    Private Shared _RtfCtrl As New Windows.Forms.RichTextBox()

    ''' <summary>
    ''' Converts RTF text to plain text
    ''' </summary>
    ''' <param name="rtf">RTF text to be converted</param>
    ''' <returns>Plain text, or the original text if the rtf is invalid</returns>
    Public Shared Function RtfToText(ByVal rtf As String) As String
        Dim result As String = ""
        Try
            ' Setting Rtf throws on text that is not valid RTF, so such input goes to the catch
            ' and comes back unchanged.
            _RtfCtrl.Rtf = rtf
            result = _RtfCtrl.Text
        Catch ex As Exception
            'return the original, maybe it's not rtf after all
            result = rtf
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Maps a Windows locale identifier (LCID) to a flag icon; any identifier not listed gets the
    ''' generic language icon.
    ''' </summary>
    Public Shared Function GetFlagIconByLocaleId(ByVal localeId As Integer, ByVal applyDefaultIndicator As Boolean) As Drawing.Image
        Dim flagImage As System.Drawing.Image
        Select Case localeId
            Case 1046
                'language: portuguese
                'cuontry: Brazil
                flagImage = My.Resources.Flag_Brazil_16
            Case 2058
                'language: spanish
                'country: mexico
                flagImage = My.Resources.Flag_Mexico_16
            Case 3084
                'language: english/french
                'country: canada
                flagImage = My.Resources.Flag_Canada_16
            Case 1036
                'language: french
                'country: france
                flagImage = My.Resources.Flag_France_16
            Case 6153
                'language: english
                'country: ireland
                flagImage = My.Resources.Flag_Ireland_16
            Case 2057
                'language: english
                'country: unitedKingdom
                flagImage = My.Resources.Flag_Great_Britain_16
            Case 1031
                'language: german
                'country: germany
                flagImage = My.Resources.Flag_Germany_16
            Case 1029
                'language: czech
                'country: czech republic
                flagImage = My.Resources.flag_czech_republic_16
            Case 1030
                'language: danish
                'country: denmark
                flagImage = My.Resources.flag_denmark_16
            Case 3079
                'language: german
                'country: austria
                flagImage = My.Resources.Flag_Austria_16
            Case 1032
                'language: greek
                'country: greece
                flagImage = My.Resources.flag_greece_16
            Case 1040
                'language: italian
                'country: italy
                flagImage = My.Resources.flag_italy_16
            Case 1043
                'language: dutch
                'country: netherlands
                flagImage = My.Resources.flag_netherlands_16
            Case 2067
                'language: dutch
                'country: belgium
                flagImage = My.Resources.flag_belgium_16
            Case 2070
                'language: portuguese
                'country: portugal
                flagImage = My.Resources.flag_portugal_16
            Case 1049
                'language: russian
                'country: russia
                flagImage = My.Resources.flag_russia_16
            Case 3082
                'language: spanish
                'country: spain
                flagImage = My.Resources.flag_spain_16
            Case 11274
                'language: spanish
                'country: argentina
                flagImage = My.Resources.flag_argentina_16
            Case 2052
                'language: chinese
                'country: china
                flagImage = My.Resources.flag_china_16
            Case 3076
                'language: chinese
                'country: hong kong
                flagImage = My.Resources.flag_hong_kong_16
            Case 1033
                'language: english
                'country: united states
                flagImage = My.Resources.Flag_USA_16
            Case Else
                ' The fallback icon also receives the check overlay when applyDefaultIndicator is
                ' True.
                flagImage = My.Resources.Language_16
        End Select
        'if the caller indicates that we should apply the default locale indicator, draw our check indicator over the icon
        If applyDefaultIndicator Then
            ' The check is drawn onto the image object taken from the resource property, and that
            ' same object is returned.
            Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(flagImage)
            ' The 6x6 check sits in the bottom-right corner; on a 16x16 icon it is drawn at (10,
            ' 10).
            g.DrawImage(My.Resources.DefaultIndicatorCheck_6, flagImage.Width - 6, flagImage.Height - 6, 6, 6)
            g.Dispose()
        End If
        Return flagImage

    End Function

End Class
