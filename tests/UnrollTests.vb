' The plug-in as the host joins it: the host's drawing, MyPlugin.InitPlugin, the menu item, the dialog.
Public Class UnrollTests
    Implements IDisposable

    ''' <summary>
    ''' The host's log lines are written to the console, which is redirected here, so each test
    ''' checks the plug-in's messages by searching this text.
    ''' </summary>
    Private ReadOnly log As New IO.StringWriter
    ''' <summary>
    ''' Set by each Click to the one open Unroll3D_form, or Nothing when the click opened none.
    ''' </summary>
    Private dialog As Unroll3D_form

    Public Sub New()
        ' xUnit makes a new instance for each test, so each test starts with an empty log.
        Console.SetOut(log)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The open forms are copied with ToList first, as disposing a form takes it out of
        ' Application.OpenForms while the loop runs.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        ' The host window is disposed by its own call, as it need not be among the open forms.
        ThisApplication.TopWindow.Dispose()
    End Sub

    ' Opens the host's drawing with args, as on its command line, and loads the plug-in.
    Private Sub Open(ParamArray args As String())
        ' Each Open makes a new CamBamUI and top window, so a second Open within a test starts
        ' from a fresh drawing, and InitPlugin adds the menu item again to the new Plugins menu.
        Host.Host.Open(args)
        MyPlugin.InitPlugin(CamBamUI.MainUI)
    End Sub

    ' Picks the plug-in's menu item; returns the message it shows, closed from a Timer, as the box is modal.
    Private Function Click() As String
        Dim message As String = Nothing
        ' The timer ticks on the UI thread; the modal box runs its own message loop, so Tick can
        ' fire while PerformClick is still blocked. When no box is shown, message stays Nothing.
        Using t As New Timer With {.Interval = 10, .Enabled = True}
            AddHandler t.Tick, Sub()
                                   ' The box is found by its type name, and the list is copied
                                   ' because Close changes OpenForms.
                                   For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                       message = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box) ' Mono's
                                       box.Close()
                                   Next
                               End Sub
            ' The plug-in's item is the first one, since the new Plugins menu starts empty before
            ' InitPlugin.
            CamBamUI.MainUI.Menus.mnuPlugins.DropDownItems(0).PerformClick()
        End Using
        ' SingleOrDefault gives Nothing when no dialog is open and throws if there are two.
        dialog = Application.OpenForms.OfType(Of Unroll3D_form).SingleOrDefault()
        Return message
    End Function

    ''' <summary>
    ''' Returns Object so that callers reach Value, Checked, Text or DecimalPlaces late-bound. Find
    ''' with True also searches nested containers, and Single throws if the name is missing or
    ''' repeated.
    ''' </summary>
    Private Function Field(name As String) As Object
        Return dialog.Controls.Find(name, True).Single()
    End Function

    ' Sets a field and leaves it, as a user does.
    Private Sub Enter(name As String, value As Decimal)
        ' Focus goes in first and then out to Button_run, so the field's leave handling runs as it
        ' would for a user; LeavingAFieldUpdatesTheInfo depends on this.
        Field(name).Focus()
        Field(name).Value = value
        Field("Button_run").Focus()
    End Sub

    Private Function Entities() As List(Of Entity)
        Return CamBamUI.MainUI.ActiveView.CADFile.ActiveLayer.Entities
    End Function

    ' How far the model's points lie from where they were, across the Y axis.
    Private Function Moved(model As Surface, before As Point3F()) As Double
        ' The maximum over all points of |dX| + |dZ|. Y is left out because a turn about Y leaves
        ' it unchanged. Zip pairs points by index, so this only holds while the point order is
        ' kept.
        Return model.Points.Zip(before, Function(p, q) Math.Abs(p.X - q.X) + Math.Abs(p.Z - q.Z)).Max()
    End Function

    <Fact>
    Public Sub LoadAddsTheMenuItemWithMetricDefaults()
        Open()
        Assert.Equal("UnRoll 3D model", CamBamUI.MainUI.Menus.mnuPlugins.DropDownItems(0).Text)
        ' These are read from the shared fields before any click, so loading alone sets the metric
        ' defaults.
        Assert.Equal({25, 1, 60, 0, 0, 1}, {Unroll3D_form.ss, Unroll3D_form.stp, Unroll3D_form.angstep, Unroll3D_form.zmin, Unroll3D_form.min, Unroll3D_form.max})
        Assert.False(Unroll3D_form.showpoly)
        Assert.Equal(FileVersionInfo.GetVersionInfo(GetType(MyPlugin).Assembly.Location).ProductVersion, Unroll3D_form.version_number)
    End Sub

    <Fact>
    Public Sub InchDrawingGetsInchDefaultsAndFiveDecimals()
        Open("--inches", "box.stl")
        Click()
        ' In inches the radius default is 1 and the stepover is 1/64 = 0.015625.
        Assert.Equal({1, 1 / 64}, {Unroll3D_form.ss, Unroll3D_form.stp})
        Assert.Equal(5, Field("NumericUpDown_radius").DecimalPlaces)
        Assert.Equal(5, Field("NumericUpDown_axialstepover").DecimalPlaces)
    End Sub

    <Fact>
    Public Sub ClickOpensOneDialogOwnedByTheHostWithTheModelsYExtent()
        Open("box.stl")
        Assert.Null(Click())
        Assert.Same(ThisApplication.TopWindow, dialog.Owner)
        ' The Y range in the dialog starts at the model's own Y extent, 0 to 40 for box.stl.
        Assert.Equal({0D, 40D}, {Field("NumericUpDown_Ymin").Value, Field("NumericUpDown_ymax").Value})
        Click()
        ' A second click does not open a second dialog.
        Assert.Single(Application.OpenForms.OfType(Of Unroll3D_form))
    End Sub

    <Fact>
    Public Sub ClickWithoutOneSurfaceSelectedShowsAMessage()
        Open()
        Assert.Equal("select only one surface object", Click())
        ' Two surfaces are selected here, and a polyline at 369; both cases give a message and no
        ' dialog.
        Open("box.stl", "box.stl")
        Assert.Equal("select only one surface object", Click())
        Open()
        CamBamUI.MainUI.ActiveView.Select({New Polyline})
        Assert.Equal("not a surface object", Click())
        Assert.Null(dialog)
    End Sub

    <Fact>
    Public Sub DialogShowsTheSettings()
        Open("box.stl")
        Click()
        Assert.Equal({60D, 1D, 25D, 0D}, {Field("NumericUpDown_angstep").Value, Field("NumericUpDown_axialstepover").Value, Field("NumericUpDown_radius").Value, Field("NumericUpDown_zmin").Value})
        Assert.False(Field("CheckBox_drawpoly").Checked)
        Assert.Equal("V " & Unroll3D_form.version_number, Field("Label_version_number").Text)
        Assert.Equal({True, True, False}, {Field("Button_run").Enabled, Field("Button_cancel").Enabled, Field("Button_abort").Enabled})
        Assert.StartsWith("The model to unroll", Field("Label_help").Text)
        Assert.NotNull(Field("PictureBox1").Image)
    End Sub

    <Fact>
    Public Sub LeavingAFieldUpdatesTheInfo()
        Open("box.stl")
        Click()
        Enter("NumericUpDown_radius", 30)
        Enter("NumericUpDown_ymax", 40.5D)
        Enter("NumericUpDown_axialstepover", 0.5D)
        ' The X stepover is 2π·30/60 = π ≈ 3.1416. For the triangles, Y from 0 to 40.5 at 0.5
        ' gives 81 rows, and 2 · 81 · 60 = 9720.
        Assert.Equal("3.1416", Field("Label_resultX").Text)
        Assert.Equal("9720", Field("Label_nbtriangles").Text)
    End Sub

    <Fact>
    Public Sub RunUnrollsTheModelIntoAFlatRelief()
        Open("box.stl")
        Dim model = DirectCast(Entities()(0), Surface), before = model.Points.ToArray()
        Click()
        Field("NumericUpDown_angstep").Value = 7
        Field("CheckBox_drawpoly").Checked = True
        Field("Button_run").PerformClick()

        Assert.Null(Application.OpenForms.OfType(Of Unroll3D_form).SingleOrDefault())
        ' The stepover is 2π·25/7 = 50π/7. The triangle count is 2 triangles · 40 rows of Y (0 to
        ' 40 at step 1) · 7 angles = 560.
        Assert.Contains("Resulting X stepover: " & 50 * Math.PI / 7, log.ToString())
        Assert.Contains("Number of triangles: 560", log.ToString())
        Assert.Contains("Duration: ", log.ToString())
        ' The run first records the undo point "Rot3D_Path" and then the model.
        Assert.Equal({"Rot3D_Path", model}, CamBamUI.MainUI.UndoBuffer.Items.Take(2))
        ' The model's points end where they began.
        Assert.InRange(Moved(model, before), 0, 0.000001)
        ' There are 8 open paths, one for each angle from 0 to 7 inclusive, each with 41 points
        ' for Y 0 to 40.
        Assert.Equal(8, Entities().OfType(Of Polyline).Count(Function(p) Not p.Closed AndAlso p.Points.Count = 41))
        Dim result = Entities().OfType(Of Surface).Single(Function(s) s IsNot model), min, max As Point3F
        Assert.Equal(560, result.Faces.Length)
        result.GetExtrema(min, max)
        Assert.Equal({0, 0, 10}, {Math.Round(min.X, 6), min.Y, Math.Round(min.Z, 6)})
        ' X spans the unrolled circumference 2π·25 = 50π ≈ 157.08. The top Z is 10/cos(38.571…°) ≈
        ' 12.80.
        Assert.Equal({Math.Round(50 * Math.PI, 6), 40, Math.Round(10 / Math.Cos((90 - 360 / 7) * Math.PI / 180), 6)},
                     {Math.Round(max.X, 6), max.Y, Math.Round(max.Z, 6)})

        ' With Y max at Y min no strip can be built: the model is turned back and the run adds nothing.
        Dim count = Entities().Count
        ' The model is selected again so that Click opens the dialog for it.
        CamBamUI.MainUI.ActiveView.Select({model})
        Click()
        Field("NumericUpDown_ymax").Value = 0
        Field("Button_run").PerformClick()
        Assert.Contains("surface is nothing", log.ToString())
        Assert.Equal(count, Entities().Count)
        Assert.InRange(Moved(model, before), 0, 0.000001)
    End Sub

    <Fact>
    Public Sub AbortStopsTheRunAndTheNextStartsAfresh()
        Open("box.stl")
        Dim model = DirectCast(Entities()(0), Surface), before = model.Points.ToArray()
        Click()
        ' 3600 angle steps make the run long enough for the timer to fire during it.
        Field("NumericUpDown_angstep").Value = 3600
        Using t As New Timer With {.Interval = 1, .Enabled = True}
            ' This Tick can only come while the run handles window messages. It aborts once the
            ' run has added at least two entities to the drawing.
            AddHandler t.Tick, Sub() If Entities().Count > 2 Then Field("Button_abort").PerformClick()
            Field("Button_run").PerformClick()
        End Using
        Assert.Contains("Aborted", log.ToString())
        Assert.DoesNotContain("Duration", log.ToString())
        ' After the abort, only the model is left, and it is turned back.
        Assert.Same(model, Entities().Single())
        Assert.InRange(Moved(model, before), 0, 0.000001)
        ' Clearing the log lets the next run be judged on its own messages.
        log.GetStringBuilder().Clear()
        Click()
        Field("Button_run").PerformClick()
        ' The second run finishes with a Duration line and no Aborted line, so the abort does not
        ' carry over to it.
        Assert.DoesNotContain("Aborted", log.ToString())
        Assert.Contains("Duration", log.ToString())
    End Sub

    <Fact>
    Public Sub CancelClosesAndKeepsTheSettings()
        Open("box.stl")
        Click()
        Enter("NumericUpDown_radius", 30)
        Field("Button_cancel").PerformClick()
        Assert.Empty(Application.OpenForms.OfType(Of Unroll3D_form))
        Click()
        ' The radius entered before Cancel is shown again, and Cancel added nothing to the
        ' drawing.
        Assert.Equal(30D, Field("NumericUpDown_radius").Value)
        Assert.Empty(Entities().Skip(1))
    End Sub

    <Fact>
    Public Sub ProbeFallsBackToZMinWhereTheModelMisses()
        Open("box.stl")
        ' The path holds X at 5 while Y runs from -2 to 1 in steps of 1. At Y -2 and -1, off the
        ' box, Z falls back to -3. On the box, Z is its top, 10.
        Dim path = Unroll3D_form.GenerateAxialPath(Entities()(0), -3, 25, -2, 1, 5, 1)
        Assert.Equal({New Point3F(5, -2, -3), New Point3F(5, -1, -3), New Point3F(5, 0, 10), New Point3F(5, 1, 10)}, path.Points)
    End Sub

    <Fact>
    Public Sub MakeSurfFromPointsNeedsTwoPointsInEachEqualList()
        Open()
        Dim one As New PointList, two As New PointList, three As New PointList
        one.Add(0, 0, 0)
        two.Add(1, 0, 0) : two.Add(1, 1, 0)
        three.Add(2, 0, 0) : three.Add(2, 1, 0) : three.Add(2, 2, 0)
        ' A list of one point gives Nothing, and so do lists of unequal length (2 and 3 at 479).
        Assert.Null(Unroll3D_form.MakeSurfFromPoints(one, one))
        Assert.Null(Unroll3D_form.MakeSurfFromPoints(two, three))
        Dim strip = Unroll3D_form.MakeSurfFromPoints(three, three)
        ' Two lists of three points give (3 − 1) · 2 = 4 triangles, two for each pair of
        ' neighbouring points.
        Assert.Equal(4, strip.Faces.Length)
    End Sub
End Class
