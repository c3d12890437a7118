' Lets the program's forms show captions in a chosen language. LoadLangMenu builds LangMenu from
' Lang\LangMenu.txt and sets CurrentLang. LoadLangFile must run after it, because it reads
' LangMenu(CurrentLang), and it fills the parallel LangControlName and LangControlText arrays and
' LangFontName. LoadLang then walks a form's control tree and applies those captions and that
' font. In the other direction, ExportLangFile walks forms and writes their current captions to
' Lang\Lang.txt, using the same "Form->Control" keys that LoadLangFile reads back.
Imports System.IO
Imports System.Text
Imports System.Globalization

Imports CTextGenerator
Public Class clsMultiLang
    ''' <summary>
    ''' Name is the key compared with the Default setting, such as "1033". DisplayName is the text
    ''' shown for the entry, and FilePath is the full path of its language file.
    ''' </summary>
    Public Structure stLangMenu
        Dim Name As String
        Dim FilePath As String
        Dim DisplayName As String
    End Structure
    'Multi-Language Variable
    Public LangControlName() As String, LangControlText() As String, CurrentLang As Integer = 0
    ''' <summary>
    ''' LCID replaces the default language when LangMenu.txt says Default=AUTO.
    ''' </summary>
    Public LCID As Integer = System.Globalization.CultureInfo.CurrentCulture.LCID, LangFontName As String = "Arial"
    Public LangMenu() As stLangMenu 'Path of the language file at each language menu structure

    Dim LangMenuFile As String = Application.StartupPath & "\Lang\LangMenu.txt"
    ''' <summary>
    ''' LoadLang returns at once while this flag is True.
    ''' </summary>
    Dim LangExporting As Boolean = False
    Public Sub LoadLangMenu()
        'Load the language menu
        'Display default language name
        Dim tCounter As Integer = 1, DefaultLang As String = "1033"

        ' Entry 0 is always built-in English, so LangMenu is never empty and CurrentLang 0 stays
        ' valid even when LangMenu.txt is missing.
        ReDim LangMenu(0)
        LangMenu(0).Name = "1033"
        LangMenu(0).DisplayName = "English"
        LangMenu(0).FilePath = Application.StartupPath & "\Lang\English.lang"

        If My.Computer.FileSystem.FileExists(LangMenuFile) = True Then
            Try
                ' Each line is "Key=File". The key "Default" sets the default, and any other key
                ' is "Name[,DisplayName]". For example, "1031,Deutsch=German.lang" gives Name 1031
                ' and DisplayName Deutsch. Only the text between the first and second "=" is used
                ' as the value.
                Dim tStr() As String = Split(My.Computer.FileSystem.ReadAllText(LangMenuFile), vbCrLf), tLine() As String,
                    tParameters() As String
                If IsNothing(tStr) = False Then
                    For i As Integer = 0 To tStr.Length - 1
                        If tStr(i) <> "" AndAlso InStr(tStr(i), "=") > 0 Then
                            tLine = Split(tStr(i), "=")

                            If UCase(tLine(0)) = "DEFAULT" Then
                                'Default language
                                DefaultLang = tLine(1)
                            ElseIf UCase(tLine(0)) <> "ENGLISH" AndAlso UCase(tLine(0)) <> "1033,ENGLISH" Then
                                'Language file
                                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Lang\" & tLine(1)) = True Then
                                    ReDim Preserve LangMenu(tCounter)
                                    tParameters = Split(tLine(0), ",")
                                    LangMenu(tCounter).Name = tParameters(0)
                                    If tParameters.Length > 1 Then
                                        LangMenu(tCounter).DisplayName = tParameters(1)
                                    Else
                                        LangMenu(tCounter).DisplayName = tParameters(0)
                                    End If
                                    LangMenu(tCounter).FilePath = Application.StartupPath & "\Lang\" & tLine(1)
                                    tCounter = tCounter + 1
                                End If
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception
            Finally
                ' This Finally runs even when parsing threw, so the default is still matched
                ' against whatever entries were added. AUTO becomes the system LCID, for example
                ' "1033".
                If DefaultLang.ToUpper(System.Globalization.CultureInfo.InvariantCulture) = "AUTO" Then
                    DefaultLang = LCID.ToString.Trim
                End If
                ' The first matching Name wins. If nothing matches, CurrentLang keeps its previous
                ' value.
                For i As Integer = 0 To LangMenu.Length - 1
                    If LangMenu(i).Name = DefaultLang Then
                        CurrentLang = i
                        Exit For
                    End If
                Next
            End Try
        End If
    End Sub
    Public Sub SaveLangMenu()
        'Save the selected default language
        If My.Computer.FileSystem.FileExists(LangMenuFile) = True Then
            Try
                Dim tStr() As String = Split(My.Computer.FileSystem.ReadAllText(LangMenuFile), vbCrLf),
                    tLine As Integer
                If IsNothing(tStr) = False Then
                    tLine = 0
                    For i As Integer = 0 To tStr.Length - 1
                        ' The search finds the first line containing "Default=", ignoring case. If
                        ' no line matches, tLine ends equal to the line count.
                        If InStr(tStr(tLine), "Default=", CompareMethod.Text) > 0 Then Exit For
                        tLine = tLine + 1
                    Next
                    ' If no Default line was found, the array grows by one and the setting is
                    ' appended. For example, 3 lines and no match give tLine=3, and tStr(3) is
                    ' added.
                    If tLine >= tStr.Length Then ReDim Preserve tStr(tLine)
                    tStr(tLine) = "Default=" & LangMenu(CurrentLang).Name
                    My.Computer.FileSystem.WriteAllText(LangMenuFile, Join(tStr, vbCrLf), False)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The function returns True only when the file exists and is longer than 2 bytes. Otherwise it
    ''' reaches End Function and returns False, with both arrays left Nothing, which makes LoadLang
    ''' skip.
    ''' </summary>
    Public Function LoadLangFile() As Boolean
        LangControlName = Nothing
        LangControlText = Nothing
        Dim tFileName As String = LangMenu(CurrentLang).FilePath, tStr() As String = Nothing,
            tLine() As String = Nothing, tCount As Integer = 0, tFileIndex As Integer = 0

        ' Language 0 resets the font to Arial. Other languages keep the previous font unless their
        ' file has a FONTNAME line.
        If CurrentLang = 0 Then
            LangFontName = "Arial"
        End If
        If Dir(tFileName) <> "" AndAlso FileLen(tFileName) > 2 Then
            Dim tText As String = ""
            ' The file is read as UTF-16, the same encoding WriteControlText writes.
            tText = My.Computer.FileSystem.ReadAllText(tFileName, System.Text.Encoding.Unicode)
            tStr = Split(tText, vbCrLf)
            If tStr.Length > 0 Then
                LangControlName = Nothing
                LangControlText = Nothing
                For i As Integer = 0 To UBound(tStr)
                    If tStr(i) <> "" Then
                        If InStr(tStr(i), "=") > 0 Then
                            ' Keys are matched case-insensitively here, and duplicates are kept.
                            ' Array.IndexOf in LoadControlText returns the first one.
                            Select Case UCase(Split(tStr(i), "=")(0))
                                Case "FONTNAME"
                                    LangFontName = Split(tStr(i), "=")(1)
                                Case Else
                                    ReDim Preserve LangControlName(tFileIndex)
                                    ReDim Preserve LangControlText(tFileIndex)
                                    ' The key is trimmed to drop the template's padding before
                                    ' "=". The caption is all after the first "=", untrimmed.
                                    LangControlName(tFileIndex) = Trim(Split(tStr(i), "=")(0))
                                    LangControlText(tFileIndex) = Mid(tStr(i), InStr(tStr(i), "=") + 1)
                                    tFileIndex = tFileIndex + 1
                            End Select
                        End If
                    End If
                Next
            End If
            Return True
        End If
    End Function
    ''' <summary>
    ''' Walks the tree depth first and writes children before their container. Each control with
    ''' non-empty Text appends one line. The key keeps pName, the form name, at every depth, so keys
    ''' are flat per form.
    ''' </summary>
    Public Sub WriteControlText(ByVal InControl As Control, ByVal tFileName As String, ByVal pName As String)
        Dim tStr As String, tStr2 As String
        Try
            If InControl.Controls.Count > 0 Then
                For Each tControl As Control In InControl.Controls
                    WriteControlText(tControl, tFileName, pName)
                Next
                Try
                    If InControl.Text <> "" Then
                        tStr = pName & "->" & InControl.Name
                        ' Pads the key with spaces to 50 characters before "=". For example,
                        ' "Form1->btnOK" is 12 characters, so it gets 38 spaces. Keys of 50 or
                        ' more characters get no padding.
                        tStr = tStr & StrDup(IIf(tStr.Length < 50, 50 - tStr.Length, 0), " ") & "=" & InControl.Text & vbCrLf
                        My.Computer.FileSystem.WriteAllText(tFileName, tStr, True, Encoding.Unicode)
                    End If
                Catch ex As Exception

                End Try
            Else
                Try
                    If InControl.Text <> "" Then
                        tStr2 = pName & "->" & InControl.Name
                        tStr2 = tStr2 & StrDup(IIf(tStr2.Length < 50, 50 - tStr2.Length, 0), " ") & "=" & InControl.Text & vbCrLf
                        My.Computer.FileSystem.WriteAllText(tFileName, tStr2, True, Encoding.Unicode)
                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            ' If reading Controls throws, the method still tries to write this control's own line.
            Try
                If InControl.Text <> "" Then
                    tStr = pName & "->" & InControl.Name
                    tStr = tStr & StrDup(IIf(tStr.Length < 50, 50 - tStr.Length, 0), " ") & "=" & InControl.Text & vbCrLf
                    My.Computer.FileSystem.WriteAllText(tFileName, tStr, True, Encoding.Unicode)
                End If
            Catch ex2 As Exception

            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors WriteControlText by building the same key, so a caption only applies when the form
    ''' and control names match the exported ones. The font is replaced with LangFontName at the
    ''' same size and style even when no caption is found.
    ''' </summary>
    Public Sub LoadControlText(ByVal InControl As Control, ByVal pName As String)
        Dim tNo As Integer
        Try
            If InControl.Controls.Count > 0 Then
                For Each tControl As Control In InControl.Controls
                    LoadControlText(tControl, pName)
                Next
                Try
                    ' Array.IndexOf throws on a Nothing array, and the Try swallows that. LoadLang
                    ' checks for this case before calling.
                    tNo = Array.IndexOf(LangControlName, pName & "->" & InControl.Name)
                    If tNo >= 0 Then
                        InControl.Text = LangControlText(tNo)
                    End If
                    InControl.Font = New Font(LangFontName, InControl.Font.Size, InControl.Font.Style)
                Catch ex As Exception

                End Try
            Else
                Try
                    tNo = Array.IndexOf(LangControlName, pName & "->" & InControl.Name)
                    If tNo >= 0 Then
                        InControl.Text = LangControlText(tNo)
                    End If
                    InControl.Font = New Font(LangFontName, InControl.Font.Size, InControl.Font.Style)
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            Try
                tNo = Array.IndexOf(LangControlName, pName & "->" & InControl.Name)
                If tNo >= 0 Then
                    InControl.Text = LangControlText(tNo)
                End If
                InControl.Font = New Font(LangFontName, InControl.Font.Size, InControl.Font.Style)
            Catch ex2 As Exception
                'Ignore unreachable control
            End Try
        End Try
    End Sub
    Public Sub LoadLang(ByRef tForm As Form)
        If LangExporting = True Then Exit Sub
        ' With no captions loaded, forms keep their existing text and font.
        If IsNothing(LangControlName) = True OrElse LangControlName.Length = 0 Then Exit Sub
        LoadControlText(tForm, tForm.Name)
    End Sub
    ''' <summary>
    ''' Deletes any old Lang.txt first, because WriteControlText only appends. It then writes every
    ''' form in array order.
    ''' </summary>
    Public Sub GenerateLangFile(ByRef FormsArray() As Form)
        Dim tFileName As String = Application.StartupPath & "\Lang\Lang.txt"
        ' Creates the Lang folder if needed so the appends have a directory to write into.
        My.Computer.FileSystem.CreateDirectory(My.Computer.FileSystem.GetParentPath(tFileName))
        If Dir(tFileName) <> "" Then Kill(tFileName)

        For i As Integer = 0 To FormsArray.Length - 1
            WriteControlText(FormsArray(i), tFileName, FormsArray(i).Name)
        Next
    End Sub
    ''' <summary>
    ''' LangExporting is raised for the whole export, so any LoadLang call made during it does
    ''' nothing.
    ''' </summary>
    Public Sub ExportLangFile(ByVal al_frm As System.Collections.Generic.List(Of Form))
        Dim tForm() As Form = al_frm.ToArray
        LangExporting = True
        GenerateLangFile(tForm)
        LangExporting = False
    End Sub
End Class
