' Plain stand-in for the spell checker (Keyoti.RapidSpell). No served package checks spelling as
' you type, and one would outgrow all its callers: the text boxes here are ordinary text boxes,
' the checker component keeps its settings, and no spelling is checked.

Namespace Keyoti.RapidSpell

    Public Enum LanguageType
        ENGLISH
    End Enum

    Public Enum SuggestionsMethodType
        HashingSuggestions
    End Enum

    Public Enum UnderlineStyle
        Squiggle
    End Enum

    ''' <summary>A text control the checker can watch.</summary>
    Public Interface IAYTTextBox
    End Interface

    Public Class AYTTextBox
        Inherits System.Windows.Forms.TextBox
        Implements IAYTTextBox

        Public Property ContextMenuDefault As Object
        Public Property ContextMenuStripDefault As System.Windows.Forms.ContextMenuStrip
        Public Property GetFocusOnContextMenu As Boolean
        Public Property ShowCutCopyPasteContextMenu As Boolean
        Public Property UnderlineYOffset As Integer
    End Class

    Public Class AYTRichTextBox
        Inherits System.Windows.Forms.RichTextBox
        Implements IAYTTextBox

        Public Property ContextMenuDefault As Object
        Public Property ContextMenuStripDefault As System.Windows.Forms.ContextMenuStrip
        Public Property ShowCutCopyPasteContextMenu As Boolean
        Public Property UnderlineYOffset As Integer
        Public Property UseUndoCompatibleTextAccess As Boolean
    End Class

    ''' <summary>The as-you-type checker: holds its settings and text boxes; checks nothing.</summary>
    Public Class RapidSpellAsYouType
        Inherits System.ComponentModel.Component

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property AddMenuText As String
        Public Property IgnoreAllMenuText As String
        Public Property DictFilePath As String
        Public Property UserDictionaryFile As String
        Public Property AllowAnyCase As Boolean
        Public Property AllowMixedCase As Boolean
        ''' <summary>
        ''' In this stub the flag is only stored and nothing reads it. In RapidSpell, setting it
        ''' switches checking while typing on or off.
        ''' </summary>
        Public Property CheckAsYouType As Boolean
        Public Property CheckCompoundWords As Boolean
        Public Property ContextMenuStripEnabled As Boolean
        Public Property FindCapitalizedSuggestions As Boolean
        Public Property IgnoreCapitalizedWords As Boolean
        Public Property IgnoreURLsAndEmailAddresses As Boolean
        Public Property IgnoreWordsWithDigits As Boolean
        Public Property IgnoreXML As Boolean
        Public Property IncludeUserDictionaryInSuggestions As Boolean
        Public Property LookIntoHyphenatedText As Boolean
        Public Property SeparateHyphenWords As Boolean
        Public Property ShowAddMenuOption As Boolean
        Public Property ShowSuggestionsContextMenu As Boolean
        Public Property ShowSuggestionsWhenTextIsSelected As Boolean
        Public Property SuggestSplitWords As Boolean
        Public Property UpdateAllTextBoxes As Boolean
        Public Property V2Parser As Boolean
        Public Property ConsiderationRange As Integer
        Public Property GUILanguage As LanguageType
        Public Property LanguageParser As LanguageType
        Public Property SuggestionsMethod As SuggestionsMethodType
        Public Property TextComponent As IAYTTextBox
        Public Property TextComponents As IAYTTextBox()
        Public Property UnderlineColor As Color
        Public Property UnderlineStyle As UnderlineStyle
    End Class

End Namespace
