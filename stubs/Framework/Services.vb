' Stand-in for the application framework's services: wait windows (Messaging), registry settings
' (Win32), string encryption (Security.Encryption, on System.Security.Cryptography), packages
' (IO.Compression, zip files through System.IO.Compression), linked business objects (Business)
' and the program's data sources (Data.ConnectionManager).
Imports System.ComponentModel

Namespace MicroFour.StrataFrame.Messaging

    ''' <summary>A small window that tells the user to wait while work runs.</summary>
    Public Class WaitWindow
        Inherits Component

        Private _Window As System.Windows.Forms.Form
        Private _Label As System.Windows.Forms.Label
        Private _Message As String = ""

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AutoSizeForm As Boolean
        Public Property DisplayTitle As Boolean = True
        Public Property ShowInScreen As Boolean
        Public Property Title As String = ""
        Public Property MessageFont As Font
        Public Property TitleFont As Font
        Public Property SynchronizingObject As ISynchronizeInvoke
        Public Property WaitWindowLocation As MessagingCardinalPosition = MessagingCardinalPosition.Center

        Public Property Message As String
            Get
                Return _Message
            End Get
            Set(ByVal value As String)
                _Message = value
                If _Label IsNot Nothing Then
                    _Label.Text = value
                    _Label.Refresh()
                End If
            End Set
        End Property

        Public Sub ShowWaitWindow()
            ShowWaitWindow(Title, Message, WaitWindowLocation)
        End Sub

        Public Sub ShowWaitWindow(ByVal title As String, ByVal message As String)
            ShowWaitWindow(title, message, WaitWindowLocation)
        End Sub

        Public Sub ShowWaitWindow(ByVal title As String, ByVal message As String, ByVal position As MessagingCardinalPosition)
            HideWaitWindow()
            _Message = message
            _Window = New System.Windows.Forms.Form With {.Text = title, .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow, .ShowInTaskbar = False, .TopMost = True, .Size = New Size(340, 100), .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen}
            If DisplayTitle Then _Window.Controls.Add(New System.Windows.Forms.Label With {.Text = title, .Font = If(TitleFont, New Font(_Window.Font, FontStyle.Bold)), .Dock = System.Windows.Forms.DockStyle.Top, .Height = 22})
            _Label = New System.Windows.Forms.Label With {.Text = message, .Dock = System.Windows.Forms.DockStyle.Fill, .Font = If(MessageFont, _Window.Font)}
            _Window.Controls.Add(_Label)
            _Label.BringToFront()
            _Window.Show()
            _Window.Refresh()
        End Sub

        Public Sub HideWaitWindow()
            If _Window Is Nothing Then Return
            _Window.Close()
            _Window.Dispose()
            _Window = Nothing
            _Label = Nothing
        End Sub
    End Class

End Namespace

Namespace MicroFour.StrataFrame.Win32

    ''' <summary>Named values under one registry key ("HKEY_CURRENT_USER\Software\...").</summary>
    Public Class RegistryRepository
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property RegistryKey As String = ""

        Private Function Open(ByVal writable As Boolean) As Microsoft.Win32.RegistryKey
            Dim hive = If(RegistryKey.StartsWith("HKEY_LOCAL_MACHINE", StringComparison.OrdinalIgnoreCase), Microsoft.Win32.Registry.LocalMachine, Microsoft.Win32.Registry.CurrentUser)
            Dim path = RegistryKey.Substring(RegistryKey.IndexOf("\"c) + 1)
            Return If(writable, hive.CreateSubKey(path), hive.OpenSubKey(path))
        End Function

        Public Function ReadString(ByVal name As String, ByVal defaultValue As String) As String
            Using key = Open(False)
                Dim value = If(key Is Nothing, Nothing, key.GetValue(name))
                Return If(value Is Nothing, defaultValue, value.ToString())
            End Using
        End Function

        Public Function ReadInt32(ByVal name As String, ByVal defaultValue As Integer) As Integer
            Dim value As Integer
            Return If(Integer.TryParse(ReadString(name, ""), value), value, defaultValue)
        End Function

        Public Sub WriteValue(ByVal name As String, ByVal value As Object)
            Using key = Open(True)
                key.SetValue(name, value)
            End Using
        End Sub
    End Class

End Namespace

Namespace MicroFour.StrataFrame.Security.Encryption

    ''' <summary>Triple DES over UTF-8 text, Base64 out; Decrypt reverses Encrypt.</summary>
    Public Class TripleDESWrapper

        Private ReadOnly _Key As Byte()
        Private ReadOnly _IV As Byte()

        Public Sub New()
            Using sha = System.Security.Cryptography.SHA256.Create()
                Dim hash = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(GetType(TripleDESWrapper).FullName))
                _Key = hash.Take(24).ToArray()
                _IV = hash.Skip(24).Take(8).ToArray()
            End Using
        End Sub

        Private Function Run(ByVal input As Byte(), ByVal encrypt As Boolean) As Byte()
            Using des = System.Security.Cryptography.TripleDES.Create()
                Using transform = If(encrypt, des.CreateEncryptor(_Key, _IV), des.CreateDecryptor(_Key, _IV))
                    Return transform.TransformFinalBlock(input, 0, input.Length)
                End Using
            End Using
        End Function

        Public Function Encrypt(ByVal value As String) As String
            Return Convert.ToBase64String(Run(System.Text.Encoding.UTF8.GetBytes(value), True))
        End Function

        Public Function Decrypt(ByVal value As String) As String
            Return System.Text.Encoding.UTF8.GetString(Run(Convert.FromBase64String(value), False))
        End Function
    End Class

End Namespace

Namespace MicroFour.StrataFrame.IO.Compression

    ''' <summary>A package of files: a zip archive holding each added file under its own name.</summary>
    Public Class PackageFile

        Private ReadOnly _Archive As System.IO.Compression.ZipArchive

        ''' <summary>Writes a new package.</summary>
        Public Sub New(ByVal path As String, ByVal compress As Boolean, ByVal overwrite As Boolean, ByVal name As String)
            Dim stream As New System.IO.FileStream(path, If(overwrite, System.IO.FileMode.Create, System.IO.FileMode.CreateNew))
            _Archive = New System.IO.Compression.ZipArchive(stream, System.IO.Compression.ZipArchiveMode.Create)
            _Level = If(compress, System.IO.Compression.CompressionLevel.Optimal, System.IO.Compression.CompressionLevel.NoCompression)
        End Sub

        ''' <summary>Reads an existing package.</summary>
        Public Sub New(ByVal path As String)
            Dim stream = System.IO.File.OpenRead(path)
            Try
                _Archive = New System.IO.Compression.ZipArchive(stream, System.IO.Compression.ZipArchiveMode.Read)
            Catch
                stream.Dispose()
                Throw
            End Try
        End Sub

        ''' <summary>Writes each file of the package into the folder, under its own name.</summary>
        Public Sub ExtractFiles(ByVal folder As String)
            System.IO.Directory.CreateDirectory(folder)
            For Each entry In _Archive.Entries
                Using source = entry.Open(), target = System.IO.File.Create(System.IO.Path.Combine(folder, entry.Name))
                    source.CopyTo(target)
                End Using
            Next
        End Sub

        Private ReadOnly _Level As System.IO.Compression.CompressionLevel

        Public Sub AddFile(ByVal path As String)
            Dim entry = _Archive.CreateEntry(System.IO.Path.GetFileName(path), _Level)
            Using target = entry.Open(), source = System.IO.File.OpenRead(path)
                source.CopyTo(target)
            End Using
        End Sub

        Public Sub Close()
            _Archive.Dispose()
        End Sub
    End Class

End Namespace

Namespace MicroFour.StrataFrame.Business

    ''' <summary>
    ''' Links two business objects through a third: whenever Table1 moves to a record, TableLink
    ''' holds that record's link rows and Table2 the records they point at.
    ''' </summary>
    Public Class BusinessLayerLinkManager
        Inherits Component

        Private _Table1 As BusinessLayer

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Table2 As BusinessLayer
        Public Property TableLink As BusinessLayer
        Public Property PrimaryKeyOnTable1 As String()
        Public Property PrimaryKeyOnTable2 As String()
        Public Property ForeignKeyToTable1 As String()
        Public Property ForeignKeyToTable2 As String()

        Public Property Table1 As BusinessLayer
            Get
                Return _Table1
            End Get
            Set(ByVal value As BusinessLayer)
                If _Table1 IsNot Nothing Then RemoveHandler _Table1.Navigated, AddressOf FillLinked
                _Table1 = value
                If value IsNot Nothing Then AddHandler value.Navigated, AddressOf FillLinked
            End Set
        End Property

        Private Sub FillLinked(ByVal e As NavigatedEventArgs)
            If Table2 Is Nothing OrElse TableLink Is Nothing OrElse _Table1.CurrentRow Is Nothing Then Return
            Dim key = _Table1.CurrentRow(PrimaryKeyOnTable1(0))
            TableLink.FillWhere(ForeignKeyToTable1(0), key)
            Table2.FillWhereIn(PrimaryKeyOnTable2(0), TableLink, ForeignKeyToTable2(0), ForeignKeyToTable1(0), key)
        End Sub
    End Class

End Namespace

Namespace MicroFour.StrataFrame.Data

    Partial Public NotInheritable Class ConnectionManager

        Private Shared ReadOnly _Required As New List(Of String)
        Private Shared ReadOnly _Connections As New Dictionary(Of String, String)

        ''' <summary>A data source the program needs, by the key its business objects name.</summary>
        Public Shared Sub AddRequiredDataSourceItem(ByVal key As String, ByVal title As String, ByVal type As DataSourceTypeOptions, ByVal dataSourceKey As String, ByVal description As String)
            If Not _Required.Contains(dataSourceKey) Then _Required.Add(dataSourceKey)
        End Sub

        ''' <summary>
        ''' Sets each required data source to its connection string (from the program's config, or as
        ''' last changed); when one has none, the user enters it first.
        ''' </summary>
        Public Shared Sub SetConnections()
            For Each key In _Required
                Dim setting = System.Configuration.ConfigurationManager.ConnectionStrings(key)
                If Not _Connections.ContainsKey(key) AndAlso setting IsNot Nothing Then _Connections(key) = setting.ConnectionString
            Next
            If _Required.Any(Function(key) Not _Connections.ContainsKey(key)) Then ShowAvailableConnectionStrings()
            For Each key In _Required.Where(Function(k) _Connections.ContainsKey(k))
                DataLayer.DataSources(key) = _Connections(key)
            Next
        End Sub

        ''' <summary>Shows the connection string of each data source to change; True when the user saved a change.</summary>
        Public Shared Function ShowAvailableConnectionStrings() As Boolean
            Dim config = System.Configuration.ConfigurationManager.OpenMappedExeConfiguration(New System.Configuration.ExeConfigurationFileMap With {.ExeConfigFilename = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile}, System.Configuration.ConfigurationUserLevel.None)
            Using dialog As New System.Windows.Forms.Form With {.Text = If(ApplicationDefaultTitle.Length > 0, ApplicationDefaultTitle, "Connections"), .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog, .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen, .ClientSize = New Size(560, 50 + 50 * _Required.Count), .MinimizeBox = False, .MaximizeBox = False}
                Dim boxes As New Dictionary(Of String, System.Windows.Forms.TextBox)
                For i = 0 To _Required.Count - 1
                    dialog.Controls.Add(New System.Windows.Forms.Label With {.Text = _Required(i) & ":", .Location = New Point(10, 10 + 50 * i), .AutoSize = True})
                    boxes(_Required(i)) = New System.Windows.Forms.TextBox With {.Text = If(_Connections.ContainsKey(_Required(i)), _Connections(_Required(i)), ""), .Location = New Point(10, 28 + 50 * i), .Width = 540}
                    dialog.Controls.Add(boxes(_Required(i)))
                Next
                Dim ok As New System.Windows.Forms.Button With {.Text = "OK", .DialogResult = System.Windows.Forms.DialogResult.OK, .Location = New Point(390, dialog.ClientSize.Height - 34)}
                Dim cancel As New System.Windows.Forms.Button With {.Text = "Cancel", .DialogResult = System.Windows.Forms.DialogResult.Cancel, .Location = New Point(475, dialog.ClientSize.Height - 34)}
                dialog.Controls.AddRange(New System.Windows.Forms.Control() {ok, cancel})
                dialog.AcceptButton = ok
                dialog.CancelButton = cancel
                If dialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return False
                For Each pair In boxes
                    _Connections(pair.Key) = pair.Value.Text
                    Dim setting = config.ConnectionStrings.ConnectionStrings(pair.Key)
                    If setting Is Nothing Then
                        config.ConnectionStrings.ConnectionStrings.Add(New System.Configuration.ConnectionStringSettings(pair.Key, pair.Value.Text))
                    Else
                        setting.ConnectionString = pair.Value.Text
                    End If
                Next
                config.Save(System.Configuration.ConfigurationSaveMode.Modified)
                Return True
            End Using
        End Function

    End Class

End Namespace
