' Stand-in for the host program (the real host can't be had here): a main window with a Plugins menu, each
' ASCII STL file named on the command line opened as a selected Surface, and the plug-ins loaded from the
' plugins folder beside it.
Public Module Host
    Public Sub Main(args As String())
        Dim top = Open(args), plugins = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "plugins")
        ' What a plug-in needs is found beside it.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve,
            Function(sender, e)
                Dim dll = Path.Combine(plugins, New AssemblyName(e.Name).Name & ".dll")
                Return If(File.Exists(dll), Assembly.LoadFrom(dll), Nothing)
            End Function
        For Each dll In Directory.GetFiles(plugins, "*.dll")
            For Each t In Assembly.LoadFrom(dll).GetExportedTypes()
                Dim init = t.GetMethod("InitPlugin", BindingFlags.Public Or BindingFlags.Static, Nothing, {GetType(CamBamUI).MakeByRefType()}, Nothing)
                If init IsNot Nothing Then init.Invoke(Nothing, {CamBamUI.MainUI})
            Next
        Next
        Application.Run(top)
        For Each e In CamBamUI.MainUI.ActiveView.CADFile.ActiveLayer.Entities
            Dim min, max As Point3F
            e.GetExtrema(min, max)
            Console.WriteLine("{0}: {1} points, {2} faces, X {3:0.###} to {4:0.###}, Y {5:0.###} to {6:0.###}, Z {7:0.###} to {8:0.###}",
                              e.GetType().Name, e.Points.Count, If(TryCast(e, Surface)?.Faces.Length, 0), min.X, max.X, min.Y, max.Y, min.Z, max.Z)
        Next
    End Sub

    ' Makes the main window and the drawing, with each STL file named in args a Surface, all selected;
    ' --inches sets the drawing units to inches.
    Public Function Open(args As String()) As Form
        Dim ui As New CamBamUI, menu As New MenuStrip
        CamBamUI.MainUI = ui
        menu.Items.Add(ui.Menus.mnuPlugins)
        ThisApplication.TopWindow = New Form With {.Text = "Host", .MainMenuStrip = menu}
        ThisApplication.TopWindow.Controls.Add(menu)
        If args.Contains("--inches") Then ui.ActiveView.CADFile.DrawingUnits = Units.Inches
        For Each file In args.Where(Function(a) a <> "--inches")
            Dim s As New Surface
            For Each line In IO.File.ReadLines(file).Select(Function(l) l.Trim().Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
                If line.Length = 4 AndAlso line(0) = "vertex" Then s.Points.Add(New Point3F(Val(line(1)), Val(line(2)), Val(line(3))))
            Next
            s.Faces = Enumerable.Range(0, s.Points.Count \ 3).Select(Function(i) New TriangleFace(3 * i, 3 * i + 1, 3 * i + 2)).ToArray()
            ui.ActiveView.CADFile.Add(s)
        Next
        ui.ActiveView.Select(ui.ActiveView.CADFile.ActiveLayer.Entities)
        Return ThisApplication.TopWindow
    End Function
End Module
