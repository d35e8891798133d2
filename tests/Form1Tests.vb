''' <summary>
''' One test a job, through Form1 as the program joins it. Dialogs and message boxes are modal and
''' would hang the run, so the file is read and written through the methods behind them.
''' </summary>
Public Class Form1Tests

    Private ReadOnly mFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ' A 300 x 200 raster beside a .tab with three points, the last one separated by tabs.
    Private Function WriteTab() As String
        Directory.CreateDirectory(mFolder)
        Using raster As New System.Drawing.Bitmap(300, 200)
            raster.Save(Path.Combine(mFolder, "a.png"), System.Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim tabPath As String = Path.Combine(mFolder, "a.tab")
        File.WriteAllLines(tabPath, New String() {"!table", "Definition Table", "  File ""a.png""", _
            "  (482000.5,4420000) (40,50) Label ""P1"",", _
            "  (483000,4420000) (250,50) Label ""P2"",", _
            "  (483000" & vbTab & "4419000) (250,150) Label ""P3""", "  Units ""m"""})
        Return tabPath
    End Function

    ' Calls a private method, as the program's own handlers do.
    Private Function Run(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ' Closes the next message box or file dialog, as its Cancel or close button would.
    Private Sub CloseNextDialog()
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                                    If dialog IsNot Nothing Then closer.Dispose() : dialog.Close()
                                End Sub
        closer.Start()
    End Sub

    Private Function OpenTab(ByVal form As Form1) As TAB
        Return CType(Run(form, "ReadTab", WriteTab()), TAB)
    End Function

    <Fact()> _
    Public Sub Start_OpensForm1WithMenusToolbarAndPicture()
        Dim app As New My.MyApplication
        Run(app, "OnCreateMainForm")
        Dim form As Form1 = Assert.IsType(Of Form1)(Run(app, "get_MainForm"))

        Assert.Equal("Tab To Dre", form.Text)
        Assert.Equal(New String() {"&Dosya", "Yardım"}, form.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Assert.Equal(New String() {"&New", "&Open", "&Save"}, form.ToolStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Assert.Contains(form.PictureBox1, form.Controls.Cast(Of Control))
    End Sub

    <Fact()> _
    Public Sub Open_ReadsRasterNameAndPointsAndLoadsRaster()
        Using form As New Form1
            ' The file's numbers have a decimal point, which a Turkish culture reads as a digit group.
            Dim culture As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
            Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo("tr-TR")
            Dim myTab As TAB = OpenTab(form)
            Globalization.CultureInfo.CurrentCulture = culture

            Assert.Equal("a.png", myTab.TabImage.Path)
            Assert.Equal(200, myTab.TabImage.Height)
            Assert.Equal(300, myTab.TabImage.Width)
            Assert.NotNull(form.PictureBox1.Image)
            Assert.Equal(3, myTab.RectificationPoints.Count)
            Dim first As RectificationPoint = myTab.RectificationPoints(1)
            Assert.Equal("P1", first.PointName)
            Assert.Equal(482000.5, first.WorldX)
            Assert.Equal(4420000.0, first.WorldY)
            Assert.Equal(40.0, first.ImageX)
            Assert.Equal(50.0, first.ImageY)
            Dim last As RectificationPoint = myTab.RectificationPoints(3)
            Assert.Equal("P3", last.PointName)
            Assert.Equal(4419000.0, last.WorldY)
            Assert.Equal(150.0, last.ImageY)

            ' A line without its closing bracket is reported and skipped, and a long name is read.
            Dim tabPath As String = WriteTab()
            File.AppendAllLines(tabPath, New String() {"  (483000,4419000 (40,150) Label ""P4"",", _
                "  (482000,4419000) (40,150) Label """ & New String("Q"c, 300) & """"})
            CloseNextDialog()
            myTab = Run(form, "ReadTab", tabPath)
            Assert.Equal(4, myTab.RectificationPoints.Count)
            Assert.Equal(New String("Q"c, 300), CType(myTab.RectificationPoints(4), RectificationPoint).PointName)

            ' A missing raster is reported, and nothing is opened that can't be flipped.
            File.Delete(Path.Combine(mFolder, "a.png"))
            CloseNextDialog()
            Assert.Null(Run(form, "ReadTab", tabPath))
        End Using
    End Sub

    <Fact()> _
    Public Sub Save_WritesPointsSwappedAndFlippedToDre()
        Using form As New Form1
            Dim myDre As DRE = Run(form, "CreateDreFromTab", OpenTab(form))
            Assert.Equal(Path.Combine(mFolder, "a.dre"), myDre.Path)

            Assert.True(Run(form, "WriteDre", myDre, myDre.Path))
            Assert.Equal(New String() {"[Raster Adi]", "Raster=a.png", "[Tr-Noktalari]", "Sayisi=3", _
                "RasterPY1=40", "RasterPX1=150", "HaritaPY1=482000.5", "HaritaPX1=4420000", _
                "RasterPY2=250", "RasterPX2=150", "HaritaPY2=483000", "HaritaPX2=4420000", _
                "RasterPY3=250", "RasterPX3=50", "HaritaPY3=483000", "HaritaPX3=4419000"}, File.ReadAllLines(myDre.Path))

            ' Cancelling the save dialog writes nothing.
            File.Delete(myDre.Path)
            GetType(Form1).GetField("mTab", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, OpenTab(form))
            CloseNextDialog()
            form.SaveToolStripMenuItem.PerformClick()
            Assert.False(File.Exists(myDre.Path))
        End Using
    End Sub

    <Fact()> _
    Public Sub New_ClearsRasterTitleAndOpenFile()
        Using form As New Form1
            Dim openFile As FieldInfo = GetType(Form1).GetField("mTab", BindingFlags.NonPublic Or BindingFlags.Instance)
            openFile.SetValue(form, OpenTab(form))
            form.Text = "Tab To Dre - a.tab"

            form.NewToolStripMenuItem.PerformClick()

            Assert.Null(form.PictureBox1.Image)
            Assert.Equal("TabToDre", form.Text)
            Assert.Null(openFile.GetValue(form))
        End Using
    End Sub

    <Fact()> _
    Public Sub Exit_ClosesTheProgramsWindows()
        Dim form As New Form1
        form.Show()

        form.ExitToolStripMenuItem.PerformClick()

        Assert.False(form.Visible)
    End Sub

    <Fact()> _
    Public Sub About_ShowsVersionAndOkCloses()
        Dim about As New AboutBox1
        about.Show()
        Assert.StartsWith("Sürüm ", about.LabelVersion.Text)

        about.OKButton.PerformClick()

        Assert.True(about.IsDisposed)
    End Sub

End Class
