Imports Lobosoft.AreaTrabajo

Public Class Form1Tests

    'Start: the program, started as the README does, opens its main window.
    <Fact>
    Public Sub ProgramOpensMainWindow()
        Using program As Process = Process.Start("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.exe") & """")
            Try
                Using search As Process = Process.Start("xdotool", "search --sync --onlyvisible --name ^Form1$")
                    Assert.True(search.WaitForExit(60000) AndAlso search.ExitCode = 0, "no Form1 window")
                End Using
                Assert.False(program.HasExited)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    'Paints the work area of Form1 as the program builds it, after the given change.
    Private Shared Function Render(ByVal change As Action(Of AreaTrabajo)) As Bitmap
        Using form As New WindowsApplication1.Form1()
            Dim area As AreaTrabajo = CType(form.Controls(0), AreaTrabajo)
            form.Show()
            change(area)
            Dim view As New Bitmap(area.ClientSize.Width, area.ClientSize.Height)
            area.DrawToBitmap(view, New Rectangle(Point.Empty, view.Size))
            Return view
        End Using
    End Function

    Private Shared Sub AssertColor(ByVal view As Bitmap, ByVal expected As Color, ByVal ParamArray points As Point())
        For Each p As Point In points
            Assert.Equal(expected.ToArgb(), view.GetPixel(p.X, p.Y).ToArgb())
        Next
    End Sub

    'Page view: white page, black margin line 39 and 20 pixels in, gray outside the page.
    <Fact>
    Public Sub PaintsPageMarginsAndNonPrintingArea()
        Using view As Bitmap = Render(Sub(area) area.FindForm().ClientSize = New Size(1000, 1300))
            AssertColor(view, Color.Black, New Point(39, 500), New Point(500, 20), New Point(788, 500), New Point(500, 1149))
            AssertColor(view, Color.White, New Point(38, 500), New Point(40, 500), New Point(500, 19), New Point(820, 1160))
            AssertColor(view, Color.Gray, New Point(900, 500), New Point(500, 1200))
        End Using
    End Sub

    'Zoom: a quarter of a pixel a unit moves the margin line and page edge, and shrinks the scroll extent.
    <Fact>
    Public Sub ZoomScalesPageAndScrollExtent()
        Dim extent As Size
        Using view As Bitmap = Render(Sub(area)
                                          area.Zoom = 0.25!
                                          extent = area.AutoScrollMinSize
                                      End Sub)
            Assert.Equal(New Size(207, 292), extent)
            AssertColor(view, Color.Black, New Point(10, 100), New Point(100, 5))
            AssertColor(view, Color.White, New Point(100, 100), New Point(205, 290))
            AssertColor(view, Color.Gray, New Point(210, 100), New Point(100, 295))
        End Using
    End Sub

    'Scroll: scrolled by 30 and 15 pixels, the margin lines stand 30 and 15 pixels nearer the view's edges.
    <Fact>
    Public Sub ScrollShiftsPage()
        Using view As Bitmap = Render(Sub(area) area.AutoScrollPosition = New Point(30, 15))
            AssertColor(view, Color.Black, New Point(9, 200), New Point(200, 5))
            AssertColor(view, Color.White, New Point(8, 200), New Point(10, 200), New Point(200, 4))
        End Using
    End Sub
End Class
