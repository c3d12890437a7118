Imports System.Reflection
Imports System.Text
Imports DeviceSetting

''' <summary>Language files and column sorting, on files and windows the tests make.</summary>
<Collection("Devices")>
Public Class MainWindowTests
    ''' <summary>
    ''' Language files are read from a Lang folder beside the program, so each test writes that
    ''' folder and deletes it again.
    ''' </summary>
    Private ReadOnly langDir As String = IO.Path.Combine(Application.StartupPath, "Lang")

    <Fact>
    Public Sub LangMenu_ListsEnglishAndExistingFiles_AppliesCaptions_StoresDefault()
        IO.Directory.CreateDirectory(langDir)
        Dim menu As String = IO.Path.Combine(langDir, "LangMenu.txt")
        ' Each menu line maps a locale ID and a display name to a file, and Default names the
        ' locale to start with. missing.lang is never written, so the menu has to leave Japanese
        ' out.
        IO.File.WriteAllText(menu, "2052,Chinese=zh.lang" & vbCrLf & "1041,Japanese=missing.lang" & vbCrLf & "Default=2052")
        ' The file is written as UTF-16 (Encoding.Unicode). Its key pads "form->control" with
        ' spaces before the "=".
        IO.File.WriteAllText(IO.Path.Combine(langDir, "zh.lang"),
            "FONTNAME=DejaVu Sans" & vbCrLf & "frmTest->btnGo                 =Go-ZH" & vbCrLf, Encoding.Unicode)
        Try
            Dim ml As New clsMultiLang
            ml.LoadLangMenu()
            ' English leads the list even though the menu file does not name it, and the entry
            ' whose file is missing is dropped.
            Assert.Equal({"English", "Chinese"}, ml.LangMenu.Select(Function(m) m.DisplayName).ToArray)
            ' Index 1 is Chinese, chosen because the menu has Default=2052.
            Assert.Equal(1, ml.CurrentLang)
            ml.LoadLangFile()
            Assert.Equal("DejaVu Sans", ml.LangFontName)

            Dim f As New Form With {.Name = "frmTest"}
            Dim btn As New Button With {.Name = "btnGo", .Text = "Go"}
            f.Controls.Add(btn)
            ml.LoadLang(f)
            ' LoadLang finds the caption by the form's Name and the control's Name, which is why
            ' both are set explicitly above.
            Assert.Equal("Go-ZH", btn.Text)

            ml.CurrentLang = 0
            ml.SaveLangMenu()
            ' Index 0, English, is written back as locale 1033.
            Assert.Contains("Default=1033", IO.File.ReadAllText(menu))
            ml.LoadLangMenu()
            ' Reloading reads Default=1033 back as index 0.
            Assert.Equal(0, ml.CurrentLang)
        Finally
            ' The recursive delete removes the menu and the language file even if an assertion
            ' fails.
            IO.Directory.Delete(langDir, True)
        End Try
    End Sub

    <Fact>
    Public Sub ExportLang_WritesEachFormsCaptions()
        Dim f As New Form With {.Name = "frmTest", .Text = "Title"}
        Dim p As New Panel With {.Name = "pnl"}
        p.Controls.Add(New Label With {.Name = "lblA", .Text = "Caption A"})
        f.Controls.Add(p)
        Try
            ' ExportLangFile writes Lang\Lang.txt beside the program in UTF-16, and the test reads
            ' it back in that encoding.
            Call New clsMultiLang().ExportLangFile(New List(Of Form) From {f})
            Dim lines() As String = IO.File.ReadAllLines(IO.Path.Combine(langDir, "Lang.txt"), Encoding.Unicode)
            ' The label is reached through its panel. Its key is padded to 50 characters:
            ' "frmTest->lblA" is 13 characters, followed by 37 spaces.
            Assert.Equal("frmTest->lblA" & New String(" "c, 37) & "=Caption A", lines(0))
            ' The form's own caption comes after its controls, keyed by the form's name on both
            ' sides of "->".
            Assert.StartsWith("frmTest->frmTest", lines(1))
            Assert.EndsWith("=Title", lines(1))
        Finally
            IO.Directory.Delete(langDir, True)
        End Try
    End Sub

    ''' <summary>A click on frmMain's device list header sorts by that column, flipping each click.</summary>
    <Fact>
    Public Sub ColumnClick_SortsAndFlips_NumbersAsNumbers()
        Dim main As New frmMain
        Dim lv As ListView = main.lvwDevices
        Assert.NotEqual(IntPtr.Zero, lv.Handle) ' the list sorts once it has a window, as on screen
        ' The ports are chosen so that text order and numeric order differ. As text the order is
        ' "34002" < "800" < "9000"; as numbers it is 800 < 9000 < 34002.
        For Each row In {({"2:VideoServer", "127.0.0.3", "9000"}), ({"1:Monitor", "127.0.0.2", "34002"}), ({"11:UMT100", "127.0.0.6", "800"})}
            lv.Items.Add(New ListViewItem(row))
        Next
        Dim click As MethodInfo = GetType(ListView).GetMethod("OnColumnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim order = Function(c As Integer) lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(c).Text).ToArray

        ' The first click on column 2 sorts ascending, and by numeric value.
        click.Invoke(lv, {New ColumnClickEventArgs(2)})
        Assert.Equal({"800", "9000", "34002"}, order(2))
        ' This click is on a different column, yet it sorts descending, so the direction flips
        ' with every click rather than with every column.
        click.Invoke(lv, {New ColumnClickEventArgs(1)})
        Assert.Equal({"127.0.0.6", "127.0.0.3", "127.0.0.2"}, order(1))
        main.Dispose()
    End Sub

    <Fact>
    Public Sub Logo_BesideTheProgram_IsShownWithItsCopyright()
        ' LoadLogoPnlImage reads Logo.sys from the program folder, so the test saves a PNG there
        ' and deletes it in Finally.
        Dim file As String = IO.Path.Combine(Application.StartupPath, "Logo.sys")
        Using bmp As New Drawing.Bitmap(8, 4)
            bmp.Save(file, Drawing.Imaging.ImageFormat.Png)
        End Using
        Try
            Dim pic As New PictureBox, lbl As New Label
            basPublic.LoadLogoPnlImage(pic, lbl)
            ' The odd 8 by 4 size shows that the image came from this file.
            Assert.Equal(New Drawing.Size(8, 4), pic.BackgroundImage.Size)
            Assert.Contains("Fabrikam", lbl.Text)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ''' <summary>Export writes frmMain's device and multicast rows through its DevSeting.</summary>
    <Fact>
    Public Sub Export_WritesTheRowsOfBothLists()
        Dim main As New frmMain
        ' The column order is type, IP, port, MAC, static IP, gateway, DHCP timeout, lock, two
        ' empty columns, mask and name.
        main.lvwDevices.Items.Add(New ListViewItem({"3:ValvoviaDC603 (0,0)", "127.0.0.4", "34004", "0040A2000004", "127.0.0.4", "127.0.0.254", "30", "YES", "", "", "255.255.0.0", "Valvo-4"}))
        main.lvwMtcst.Items.Add(New ListViewItem({"0040A2000004", "5000", "No", "239.0.0.4", "5004", "ValvoSap", "15"}))
        Dim file As String = IO.Path.GetTempFileName()
        Try
            ' SaveFile writes to LastDevFile, so the export goes to the temp file.
            main.DevSeting.LastDevFile = file
            main.DevSeting.SaveFile(main.lvwDevices, main.lvwMtcst)
            Dim text As String = IO.File.ReadAllText(file)
            ' /TYPE=3 comes from the "3:" prefix of the first column. The other fields come from
            ' the matching columns of the two lists.
            For Each field In {"/TYPE=3", "/MAC=0040A2000004", "/PORT=34004", "/SUBMASK=255.255.0.0", "/NAME=Valvo-4", "/JOINIP=239.0.0.4", "/SAPNAME=ValvoSap", "/FPS=15"}
                Assert.Contains(field, text)
            Next
        Finally
            IO.File.Delete(file)
            main.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' An imported file edited in frmDevImport is saved when the window closes; Export from
    ''' frmMain's lists then keeps the imported account, with a stream row whose port is empty.
    ''' </summary>
    <Fact>
    Public Sub Import_EditedRowsAreSaved_ExportKeepsTheAccount()
        ' This test uses the program's default frmMain instance, so Finally clears its lists to
        ' leave them empty for later tests.
        Dim main As frmMain = Global.DeviceSetting.My.MyProject.Forms.frmMain
        Dim file As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, "/TYPE=2 /MAC=0040A2000003 /IP=127.0.0.3 /PORT=34003 /UID=cam3 /PWD=secret3" & vbCrLf)
        Try
            main.DevSeting.LastDevFile = file
            ' LoadDevTxtFile is private, so it is invoked by reflection to load the one-line file.
            GetType(clsDevSeting).GetMethod("LoadDevTxtFile", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main.DevSeting, {file})
            Dim imp As New frmDevImport
            imp.Show()
            imp.btnEdit.PerformClick()
            ' Only the port is edited; the account stays as it was read from the file.
            imp.txtPort.Text = "34033"
            imp.btnSave.PerformClick()
            imp.Close()
            For Each field In {"/PORT=34033", "/UID=cam3", "/PWD=secret3"}
                Assert.Contains(field, IO.File.ReadAllText(file))
            Next

            ' The row's account columns are empty, so the /UID and /PWD found in the export must
            ' come from the imported entry with the same MAC.
            main.lvwDevices.Items.Add(New ListViewItem({"2:VideoServer (0,0)", "127.0.0.3", "34003", "0040A2000003", "127.0.0.3", "127.0.0.254", "30", "", "", "", "255.255.255.0", "Server-3"}))
            ' This stream row has an empty unicast port column.
            main.lvwMtcst.Items.Add(New ListViewItem({"0040A2000003", "", "No", "239.0.0.3", "5003", "ServerSap", "30"}))
            ' This export writes the row's port 34003 over the 34033 that was saved from the
            ' window.
            main.DevSeting.SaveFile(main.lvwDevices, main.lvwMtcst)
            For Each field In {"/PORT=34003", "/UID=cam3", "/PWD=secret3", "/NAME=Server-3"}
                Assert.Contains(field, IO.File.ReadAllText(file))
            Next
        Finally
            main.lvwDevices.Items.Clear()
            main.lvwMtcst.Items.Clear()
            IO.File.Delete(file)
        End Try
    End Sub
End Class
