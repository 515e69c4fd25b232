Public Class ClassXML
    Dim Nav As Xml.XPath.XPathNavigator
    Dim Iterator As Xml.XPath.XPathNodeIterator

    ''' <summary>
    ''' Each helper adds a section prefix, so Setting(kind) selects nordemex/setting/kind.
    ''' </summary>
    Function Info(ByVal kind As String) As String
        Return XMLControl("information/" + kind)
    End Function
    Function Setting(ByVal kind As String) As String
        Return XMLControl("setting/" + kind)
    End Function
    Function Quiz(ByVal kind As String) As String
        Return XMLControl("quiz/" + kind)
    End Function

    Function XMLControl(ByVal URL As String) As String
        ' The parsed document is reused while LoadedPath matches the current file, so each file is read
        ' and parsed only once.
        If ModulePassword.LoadedPath <> Module1.AMFile Then
            Try
                ' Plain XML is tried first, and any failure to read or parse it is treated as an
                ' encrypted file, so the password dialog opens.
                ModulePassword.Doc.LoadXml(ReadTextFile(Module1.AMFile))
            Catch
                Dim PassForm As New FormPassword()
                PassForm.ShowDialog()
                If PassFormOK = True Then
                    Try
                        ModulePassword.Doc.LoadXml(DecryptFile(Module1.AMFile, FilePassword))
                        ModulePassword.LoadedPath = Module1.AMFile
                        MsgBox("正しいパスワードが入力されました。", MsgBoxStyle.Information)
                    Catch
                        MsgBox("このパスワードでファイルを開くことができません。", MsgBoxStyle.Exclamation)
                        ' Rethrows to the caller, which skips the LoadedPath update, so the next call
                        ' tries the file again.
                        Error Err.Number
                    End Try
                Else
                    MsgBox("あさもぎファイルを開きませんでした。", MsgBoxStyle.Information)
                    PassCancel = True
                    Module1.AMFile = ""
                    Module1.RightFileName = ""
                End If
            End Try
            ModulePassword.LoadedPath = Module1.AMFile
        End If
        'NavigatorとIterator


        Nav = ModulePassword.Doc.CreateNavigator
        Iterator = Nav.Select("nordemex/" + URL)

        ' Only the first matching node is returned, and no match gives an empty string.
        If Iterator.MoveNext Then
            Return Iterator.Current.Value
        Else
            Return ""
        End If
    End Function
    Private Function ReadTextFile(ByVal path As String) As String

        Dim sr As New System.IO.StreamReader(path)
        ReadTextFile = sr.ReadToEnd()
        sr.Close()
    End Function
End Class
