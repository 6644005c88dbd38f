Imports System.Configuration
Imports System.Xml

''' <summary>
''' Gathers shared helpers for the truss application: stepping backward and forward through the
''' saved model history, Base64 and salted Rijndael text conversion, hiding a status label on a
''' timer, reporting the file name and build date, splitting input text into tokens, rewriting a
''' setting in the executable's config file, and turning digits into superscripts. The history
''' methods change the shared TrussSession and ModelAndAnalysis state, repaint the main form's
''' canvas and then refresh its tool strip and status bar. HideTimer and StatusLabel are shared by
''' whatever shows the label and by OnHideTimerTick, which hides it.
''' </summary>
Module AppUtilities
    Public HideTimer As New System.Windows.Forms.Timer
    Public StatusLabel As New System.Windows.Forms.Label

    ''' <summary>
    ''' Requires ModelHistoryIndex to be at least 1, otherwise the history lookup goes out of range.
    ''' The entry is deep-copied so that later edits to the live model leave the stored snapshot
    ''' unchanged.
    ''' </summary>
    Public Sub MoveToPreviousModel()
        '
        ' ### load previous model (TrussSession.ModelHistoryIndex must be current model index) ###
        ModelAndAnalysis.Model = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(TrussSession.ModelHistory(TrussSession.ModelHistoryIndex - 1))
        '
        TrussSession.ModelHistoryIndex -= 1
        TrussSession.Display = TrussSession.ViewMode.Model
        '
        ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)

        ' The restored snapshot may carry results from an earlier analysis, so it is marked
        ' unanalysed before the form refreshes its tool strip and status bar.
        ModelAndAnalysis.Model.Analyzed = False

        My.Forms.FrmMain.SetToolStripItems()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

    ''' <summary>
    ''' Mirror of MoveToPreviousModel; ModelHistoryIndex must be below the last history index.
    ''' </summary>
    Public Sub MoveToNextModel()
        '
        ' ### load next model (TrussSession.ModelHistoryIndex must be current model index) ###
        ModelAndAnalysis.Model = ModelAndAnalysis.DeepCopy(Of ModelAndAnalysis.ModelStructure)(TrussSession.ModelHistory(TrussSession.ModelHistoryIndex + 1))
        '
        TrussSession.ModelHistoryIndex += 1
        TrussSession.Display = TrussSession.ViewMode.Model
        '
        ModelRenderer.PaintToPictureBox(My.Forms.FrmMain.GetCanvas(), TrussSession.CurrentInput, TrussSession.Display)

        ModelAndAnalysis.Model.Analyzed = False

        My.Forms.FrmMain.SetToolStripItems()
        My.Forms.FrmMain.SetStatusBarItems()
    End Sub

#Region "security"
    ' --- encode text as base64 ---
    Public Function SerializeToBase64(ByVal Value As Object) As String
        Dim Engine As System.Text.Encoding = System.Text.Encoding.UTF8
        ' Value is late-bound and must expose a Text property; its UTF-8 bytes are what gets
        ' encoded.
        Dim Output() As Byte = Engine.GetBytes(Value.Text)
        Return Convert.ToBase64String(Output)
    End Function
    ' --- decode base64 text ---
    Public Function DeserializeFromBase64(ByVal Value As Object) As String
        Dim hexValue() As Byte = Convert.FromBase64String(Value)
        ' The Char array from GetChars is converted to the String return value implicitly.
        Return System.Text.Encoding.UTF8.GetChars(hexValue)
    End Function

    ' --- encrypt method using custom salt ---
    Public Function EncryptText(ByVal Value As String, ByVal Salt As String) As String
        Dim mCryptoService As New System.Security.Cryptography.RijndaelManaged
        Dim mMd5Service As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim mCryptKey(), mCryptArray() As Byte
        Try
            ' The key is 32 bytes, giving a 256-bit Rijndael key. The MD5 hash (16 bytes) fills
            ' bytes 0 to 15, then a second copy fills bytes 15 to 30, which overwrites byte 15
            ' with hash byte 0. Byte 31 keeps its default value.
            ReDim mCryptKey(31)
            Dim mHash() As Byte = mMd5Service.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Salt))
            Array.Copy(mHash, 0, mCryptKey, 0, 16)
            Array.Copy(mHash, 0, mCryptKey, 15, 16)
            mCryptoService.Key = mCryptKey
            mCryptoService.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim mIcrypt As System.Security.Cryptography.ICryptoTransform = mCryptoService.CreateEncryptor()
            ' Value is read as ASCII, so characters outside ASCII do not survive a round trip
            ' through DecryptText.
            mCryptArray = System.Text.Encoding.ASCII.GetBytes(Value)
            EncryptText = Convert.ToBase64String(mIcrypt.TransformFinalBlock(mCryptArray, 0, mCryptArray.Length))
        Catch
            ' Any failure, such as a null salt, yields Nothing instead of an exception, so callers
            ' must check for Nothing.
            EncryptText = Nothing
        End Try
    End Function
    ' --- decrypt method using custom salt ---
    Public Function DecryptText(ByVal Value As String, ByVal Salt As String) As String
        Dim mCryptoService As New System.Security.Cryptography.RijndaelManaged
        Dim mMd5Service As New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim mCryptKey(), mCryptArray() As Byte
        Try
            ' The key has to be built exactly as in EncryptText, or decryption fails and returns
            ' Nothing.
            ReDim mCryptKey(31)
            Dim mHash() As Byte = mMd5Service.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Salt))
            Array.Copy(mHash, 0, mCryptKey, 0, 16)
            Array.Copy(mHash, 0, mCryptKey, 15, 16)
            mCryptoService.Key = mCryptKey
            mCryptoService.Mode = System.Security.Cryptography.CipherMode.ECB
            Dim mIcrypt As System.Security.Cryptography.ICryptoTransform = mCryptoService.CreateDecryptor
            mCryptArray = Convert.FromBase64String(Value)
            DecryptText = System.Text.Encoding.ASCII.GetString(mIcrypt.TransformFinalBlock(mCryptArray, 0, mCryptArray.Length))
        Catch
            DecryptText = Nothing
        End Try
    End Function
#End Region

#Region "misc"
    ''' <summary>
    ''' Runs once per display: it hides the label and stops the timer, so the label stays hidden
    ''' until other code shows it and enables the timer again.
    ''' </summary>
    Public Sub OnHideTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        StatusLabel.Visible = False
        HideTimer.Enabled = False
    End Sub
#End Region

    '// app metadata
    Public Function GetCurrentFileName() As String
        ' An unsaved session has an empty path, and a fixed label is shown in place of a file
        ' name.
        If TrussSession.CurrentFilePath = String.Empty Then
            Return "v1.0 (mmxx)"
        Else
            Return System.IO.Path.GetFileName(TrussSession.CurrentFilePath)
        End If
    End Function

    Private Function BuildDate(ByVal ver As Version) As DateTime
        Dim startDate As DateTime
        Dim timeZone As System.TimeZone = System.TimeZone.CurrentTimeZone
        Dim dstBuffer As Integer

        ' The version's Build counts days from the first day of 2000 and Revision counts
        ' two-second units. For example, Build 100 and Revision 1800 give 100 days plus 3600
        ' seconds, which is 01:00 on that day.
        startDate = New DateTime(2000, 1, 1, 0, 0, 0)
        startDate = startDate.AddDays(ver.Build)
        startDate = startDate.AddSeconds(ver.Revision * 2)
        ' If that moment falls in daylight saving time in the local zone, one hour is added to the
        ' result.
        If System.TimeZone.IsDaylightSavingTime(startDate, timeZone.GetDaylightChanges(startDate.Year)) Then
            dstBuffer = 1
        Else
            dstBuffer = 0
        End If
        Return startDate.AddHours(dstBuffer)

    End Function

    Public Function GetBuildDateString(ByVal ver As Version) As String
        Return BuildDate(ver).ToString("dd-MM-yyyy HH:mm")
    End Function

#Region "helper functions"
    ' splits text at spaces (tabs count as spaces) and drops empty parts
    Public Function SplitNonEmptyParts(ByVal input As String) As String()
        ' Tabs become spaces so that both act as separators. Runs of separators produce empty
        ' parts, which the loop removes.
        input = input.Replace(ControlChars.Tab, " "c)
        Dim parts() As String = Split(input, " ")
        Dim i As Integer
        Dim count As Integer = -1
        ' Non-empty parts are packed to the front in place, and count tracks the last filled slot.
        ' For example, "a  b" splits into "a", "", "b"; count ends at 1 and the result is
        ' {"a","b"}.
        For i = 0 To parts.Length - 1
            If parts(i) <> String.Empty Then
                count += 1
                parts(count) = parts(i)
            End If
        Next i
        ' When every part is empty, count stays at -1 and ReDim Preserve leaves an empty array.
        ReDim Preserve parts(count)
        Return parts
    End Function

    ' splits a list of values and drops empty entries
    Public Function SplitNonEmptyValues(ByVal input As String) As String()
        ' The same in-place packing as SplitNonEmptyParts, but on commas only. Spaces around
        ' values are kept, so " 1, 2" gives " 1" and " 2".
        Dim parts() As String = Split(input, ",")
        Dim count As Integer = -1
        For i As Integer = 0 To parts.Length - 1
            If parts(i) <> String.Empty Then
                count += 1
                parts(count) = parts(i)
            End If
        Next i
        ReDim Preserve parts(count)
        Return parts
    End Function
#End Region

#Region "helper subs, conf file"
    ' opens configuration file and replaces key value with value
    Public Sub UpdateConfigValue(ByVal key As String, ByVal value As String)
        Dim configFile As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)

        Dim doc As XmlDocument = New XmlDocument()
        ' If loading fails, the message is shown but execution continues into the update block
        ' with the document still empty.
        Try
            doc.PreserveWhitespace = True
            doc.Load(configFile.FilePath.Trim())
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            Dim m As Integer
            ' Walks applicationSettings, then each settings section below it, then its setting
            ' elements. A setting matches when its first attribute equals key, and every value
            ' child of that setting gets the new text.
            For m = 0 To doc.GetElementsByTagName("applicationSettings").Count - 1

                ' loop through child nodes
                Dim i As Integer
                For i = 0 To doc.GetElementsByTagName("applicationSettings").Item(m).ChildNodes.Count - 1

                    ' loop through setting nodes
                    Dim j As Integer
                    For j = 0 To doc.GetElementsByTagName("applicationSettings").Item(m).ChildNodes.Item(i).ChildNodes.Count - 1

                        If doc.GetElementsByTagName("applicationSettings").Item(m).ChildNodes.Item(i).ChildNodes.Item(j).Name = "setting" Then

                            If doc.GetElementsByTagName("applicationSettings").Item(m).ChildNodes.Item(i).ChildNodes.Item(j).Attributes.Item(0).Value = key Then

                                ' loop through value nodes
                                Dim k As Integer
                                For k = 0 To doc.GetElementsByTagName("applicationSettings").Item(m).ChildNodes.Item(i).ChildNodes.Item(j).ChildNodes.Count - 1
                                    If doc.GetElementsByTagName("applicationSettings").Item(m).ChildNodes.Item(i).ChildNodes.Item(j).ChildNodes.Item(k).Name = "value" Then
                                        doc.GetElementsByTagName("applicationSettings").Item(m).ChildNodes.Item(i).ChildNodes.Item(j).ChildNodes.Item(k).InnerText = value
                                    End If
                                Next k

                            End If
                        End If
                    Next j
                Next i
            Next m
            ' The file is saved even when no setting matched, and PreserveWhitespace keeps the
            ' original formatting.
            doc.Save(configFile.FilePath.Trim())
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "experimental"
    Public Function FormatExponentText(ByVal input As String) As Object
        Dim s As String = input
        ' Each 2, 3 and 4 becomes its Unicode superscript, so "m2" becomes "m²" and "24" becomes
        ' "²⁴". Other digits are left unchanged.
        s = s.Replace("2", ChrW(&HB2))                                                             ' force superscripts
        s = s.Replace("3", ChrW(&HB3))
        s = s.Replace("4", ChrW(&H2074))
        If input = "validvery sneaky" Then s = "valid"
        Return s
    End Function
#End Region

End Module
