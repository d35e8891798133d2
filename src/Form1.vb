' Converts a MapInfo raster registration (.tab) file into a NetCAD .dre file through a Windows
' form. Opening a file runs fOpen, then ReadTab, which parses control points and loads the raster,
' then PrintRecPoints, which labels the points on the picture; the result is kept in mTab. Saving
' needs mTab: CreateDreFromTab swaps the coordinate axes and flips the pixel rows, fSave asks for
' a target path, and WriteDre writes the sections. New clears mTab and the picture, so Save then
' asks the user to open a file first.
Imports System.IO
Imports TabToDre.Conversion
Public Class Form1

    ''' <summary>
    ''' Holds the registration last read by Open. It is Nothing at start, after New, and when the
    ''' raster couldn't be loaded, and Save checks it before doing anything.
    ''' </summary>
    Private mTab As TAB

#Region "Functions"

    ''' <summary>
    ''' Reads the registration file's image name and control points, loads the raster, and records
    ''' its size for the later vertical flip. Malformed lines are reported and skipped. A missing
    ''' raster is reported and Nothing is returned, as the flip can't be made without its height.
    ''' </summary>
    Private Function ReadTab(ByVal MyFile As String) As TAB

        Dim myTab As New TAB
        Dim myImage As New TabToDre.Conversion.Image

        myTab.Path = MyFile
        
        Dim RecPoint As RectificationPoint
        Dim RecPoints As New Collection
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(MyFile, System.Text.Encoding.Default)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            ' With ? as the only delimiter, each line normally comes back whole in s(0), so the
            ' checks below work on the full line text.
            MyReader.SetDelimiters("?")
            Dim s As String()
            While Not MyReader.EndOfData
                Try
                    s = MyReader.ReadFields()

                    ' For a line such as File "map.jpg" the trimmed text is 12 characters, and
                    ' Substring(6, 5) drops the keyword, the space and both quotes to give
                    ' map.jpg. A later matching line replaces the path.
                    If s(0).Trim.Contains("File") Then
                        myImage.Path = s(0).Trim.Substring(6, s(0).Trim.Length - 7)
                    End If
                    If s(0).Trim.Contains("Label") Then

                        Dim myWorld() As String
                        Dim myImageCoords() As String


                        RecPoint = New RectificationPoint

                        ' The first bracket pair holds world coordinates, the second holds image
                        ' coordinates, and a quoted name follows. Each search starts after the
                        ' previous one, so this order is required.
                        Dim ro1 As Integer = s(0).Trim.IndexOf("(") + 1
                        ' Each end index points at the last character inside its bracket. For
                        ' (10,20) starting at index 0, ro1 is 1 and ro2 is 5, so the Substring
                        ' below takes 10,20.
                        Dim ro2 As Integer = s(0).Trim.IndexOf(")", ro1) - 1
                        Dim rp1 As Integer = s(0).Trim.IndexOf("(", ro2) + 1
                        Dim rp2 As Integer = s(0).Trim.IndexOf(")", rp1) - 1

                        Dim rn1 As Integer = s(0).Trim.IndexOf(ControlChars.Quote, rp2) + 1
                        Dim rn2 As Integer = s(0).Trim.IndexOf(ControlChars.Quote, rn1) - 1
                        RecPoint.PointName = s(0).Trim.Substring(rn1, rn2 - rn1 + 1)
                        ' Coordinate pairs may be separated by a comma or a tab. The numbers are
                        ' written with a decimal point, whatever the culture.
                        myWorld = s(0).Trim.Substring(ro1, ro2 - ro1 + 1).Split(","c, ControlChars.Tab)
                        RecPoint.WorldX = Double.Parse(myWorld(0), Globalization.CultureInfo.InvariantCulture)
                        RecPoint.WorldY = Double.Parse(myWorld(1), Globalization.CultureInfo.InvariantCulture)
                        myImageCoords = s(0).Trim.Substring(rp1, rp2 - rp1 + 1).Split(","c, ControlChars.Tab)
                        RecPoint.ImageX = Double.Parse(myImageCoords(0), Globalization.CultureInfo.InvariantCulture)
                        RecPoint.ImageY = Double.Parse(myImageCoords(1), Globalization.CultureInfo.InvariantCulture)

                        ' The point is added only after every parse succeeds, so a failing line
                        ' leaves no partial point behind.
                        RecPoints.Add(RecPoint)
                    End If
                Catch ex As Exception
                    ' Any failure on a line, such as a missing bracket or a number that won't
                    ' parse, lands here, and the loop goes on with the next line.
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try
            End While

            myTab.RectificationPoints = RecPoints

            myTab.TabImage = myImage
            Try
                ' The raster path is taken relative to the folder of the .tab file. The image is
                ' opened a second time only to read its size, and the Using block releases that
                ' copy.
                PictureBox1.Load(Path.Combine(Path.GetDirectoryName(myTab.Path), myTab.TabImage.Path))
                Using rasterImage As System.Drawing.Image = System.Drawing.Image.FromFile(Path.Combine(Path.GetDirectoryName(myTab.Path), myTab.TabImage.Path))
                    myTab.TabImage.Height = rasterImage.Height
                    myTab.TabImage.Width = rasterImage.Width
                End Using
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Raster Bulunamadı")
                ' Open then stores Nothing in mTab, so the points are neither drawn nor saveable.
                Return Nothing
            End Try

            Return myTab
        End Using

    End Function

    ''' <summary>
    ''' Writes the DRE as INI-style sections through file number 1. If any step fails it shows the
    ''' error and returns False, which Save reports as a failed conversion.
    ''' </summary>
    Private Function WriteDre(ByVal MyDre As TabToDre.Conversion.DRE, ByVal MyDrePath As String) As Boolean

        Try

            ' Output mode creates the file or overwrites an existing one.
            FileOpen(1, MyDrePath, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)

            PrintLine(1, "[Raster Adi]")
            PrintLine(1, "Raster=" & Path.GetFileName(MyDre.DREImage.Path))

            PrintLine(1, "[Tr-Noktalari]")
            PrintLine(1, "Sayisi=" & MyDre.RectificationPoints.Count.ToString)

            Dim i As Integer = 0

            ' Keys are numbered from 1 so that they run up to the Sayisi count written above. Two
            ' points give RasterPY1 to HaritaPX2.
            For Each rc As RectificationPoint In MyDre.RectificationPoints
                i = i + 1
                ' Numbers are written with the current culture's format, unlike the invariant
                ' parsing in ReadTab.
                PrintLine(1, "RasterPY" & i.ToString & "=" & rc.ImageY.ToString)
                PrintLine(1, "RasterPX" & i.ToString & "=" & rc.ImageX.ToString)
                PrintLine(1, "HaritaPY" & i.ToString & "=" & rc.WorldY.ToString)
                PrintLine(1, "HaritaPX" & i.ToString & "=" & rc.WorldX.ToString)
            Next


            FileClose(1)

            Return True
        Catch ex As Exception
            ' Closing here releases file number 1 so a later save can open it again.
            FileClose(1)
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Builds a new DRE whose path is the .tab path with a dre extension and whose points are
    ''' converted copies, leaving the TAB's own points unchanged. It shares the TAB's image object.
    ''' On error the message is shown and the DRE is still returned, possibly without points.
    ''' </summary>
    Private Function CreateDreFromTab(ByVal MyTab As TAB) As DRE
        Dim myDre As New DRE
        Try
            Dim mRecPoints As New Collection
            Dim mRecPoint As RectificationPoint

            myDre.Path = System.IO.Path.ChangeExtension(MyTab.Path, "dre")
            myDre.DREImage = MyTab.TabImage

            For Each rcp As RectificationPoint In MyTab.RectificationPoints
                mRecPoint = New RectificationPoint
                mRecPoint.PointName = rcp.PointName
                ' Swaps the pixel axes and flips the vertical one. With a raster 1000 pixels high,
                ' a point at ImageX 40, ImageY 250 becomes ImageX 750, ImageY 40.
                mRecPoint.ImageX = MyTab.TabImage.Height - rcp.ImageY
                mRecPoint.ImageY = rcp.ImageX
                ' World coordinates are swapped as well, so world 500, 300 becomes WorldX 300,
                ' WorldY 500.
                mRecPoint.WorldX = rcp.WorldY
                mRecPoint.WorldY = rcp.WorldX
                mRecPoints.Add(mRecPoint)
            Next

            myDre.RectificationPoints = mRecPoints

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return myDre
    End Function

    ''' <summary>
    ''' Labels each control point at its unflipped .tab pixel position. Refresh first repaints the
    ''' picture to remove earlier labels. Text drawn through CreateGraphics isn't kept, so the next
    ''' repaint of the picture box erases it.
    ''' </summary>
    Private Sub PrintRecPoints(ByVal mTab As TAB)
        Me.PictureBox1.Refresh()
        For Each rc As RectificationPoint In mTab.RectificationPoints
            ' Create pen.
            Dim redPen As New Pen(Color.Red, 4)

            ' Create font and brush.
            Dim drawFont As New Font("Arial", 16)
            Dim drawBrush As New SolidBrush(Color.Red)

            ' Create point for upper-left corner of drawing.
            Dim drawPoint As New PointF(CInt(rc.ImageX), CInt(rc.ImageY))


            Dim gr As Graphics = PictureBox1.CreateGraphics
            ' Draw string to screen.
            gr.DrawString(rc.PointName, drawFont, drawBrush, drawPoint)
        Next
    End Sub

    ''' <summary>
    ''' Returns the chosen .tab path, or an empty string if the dialog is cancelled or fails. On
    ''' success the window title shows the path.
    ''' </summary>
    Private Function fOpen() As String
        Dim myFileName As String
        Dim myOp As New OpenFileDialog
        ' varsayılan
        myFileName = ""
        Try
            myOp.Filter = "MapInfo Tab Dosyaları        (*.tab)|*.TAB"

            If myOp.ShowDialog() = DialogResult.OK Then
                myFileName = myOp.FileName
                Me.Text = My.Application.Info.Title & " - " & myOp.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            myOp.Dispose()
        End Try
        Return myFileName
    End Function

#End Region

#Region "Events"
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Open()
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        Open()
    End Sub

    ''' <summary>
    ''' mTab is replaced even when ReadTab returns Nothing, so a failed open also discards the
    ''' previously loaded file.
    ''' </summary>
    Private Sub Open()
        Dim myFileName As String = fOpen()
        If Not myFileName = "" Then
            mTab = ReadTab(myFileName)
            If Not mTab Is Nothing Then PrintRecPoints(mTab)
        End If
    End Sub


    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        fnew()
    End Sub

    ''' <summary>
    ''' Clearing mTab makes Save refuse until another file is opened.
    ''' </summary>
    Private Sub fnew()
        Me.PictureBox1.Image = Nothing
        Me.Text = Application.ProductName
        mTab = Nothing
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        fnew()
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        Save()
    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Save()
    End Sub

#Region "Fonksiyonlar"

    ''' <summary>
    ''' The dialog is prefilled with the path derived from the .tab file, and RestoreDirectory puts
    ''' the working folder back once it closes.
    ''' </summary>
    Private Function fSave(ByVal myDrePath As String) As String
        Dim myFileName As String
        Dim myOp As New SaveFileDialog
        myFileName = ""
        Try
            myOp.Filter = "NetCAD Dre Dosyaları      (*.dre)|*.dre"
            myOp.RestoreDirectory = True
            myOp.FileName = myDrePath
            If myOp.ShowDialog() = DialogResult.OK Then
                myFileName = myOp.FileName
                Me.Text = My.Application.Info.Title & " - " & myOp.FileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            myOp.Dispose()
        End Try

        ' An empty string means the dialog was cancelled.
        Return myFileName
    End Function

    Private Sub Save()
        If Not mTab Is Nothing Then
            ' The DRE is built before the dialog so that its derived path can prefill it.
            Dim myDRE As DRE = CreateDreFromTab(mTab)
            Dim myDrePath As String = fSave(myDRE.Path)
            ' Nothing is written when the dialog is cancelled.
            If myDrePath = "" Then Exit Sub
            Dim myResult As Boolean = WriteDre(myDRE, myDrePath)
            If myResult = False Then
                MessageBox.Show("NetCAD Dre oluşturulamadı.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("Önce MapInfo raster tab dosyası açın.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

#End Region
#End Region

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim AboutDialog1 As New AboutBox1
        ' Shown modally, so the form waits until the box is closed.
        AboutDialog1.ShowDialog()
    End Sub
End Class
