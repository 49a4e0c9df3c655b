Imports CamBam
Imports CamBam.Geom
Imports CamBam.CAD
Imports CamBam.UI
Imports CamBam.Util


Public Class Unroll3D_form

    ''' <summary>
    ''' Shared fields keep the settings between openings of the form and carry them to the static
    ''' unroll routines.
    ''' </summary>
    Public Shared surface_object As CamBam.CAD.Surface
    Public Shared min As Double
    Public Shared max As Double
    Public Shared ss As Double
    Public Shared zmin As Double
    Public Shared stp As Double
    Public Shared angstep As Long
    Public Shared showpoly As Boolean
    Public Shared abort As Boolean
    Public Shared x_resol As Double
    Public Shared y_nb_face As Long
    Public Shared unit_in_use As Long
    Public Shared version_number As String

    Public Shared Function TestShape() As Boolean
        Dim aent As Entity

        'test if one and only one shape is selected
        If CamBamUI.MainUI.ActiveView.SelectedEntities.Length = 1 Then
            'teste si il s'agit d'un shape
            For Each aent In CamBamUI.MainUI.ActiveView.SelectedEntities
                ' Only the first selected entity is looked at, and the count check above makes it
                ' the only one. Its Y extent becomes the default Y bounds.
                If TypeOf (aent) Is Surface Then
                    surface_object = aent
                    'trouve le 3D bounding box
                    Dim p1, p2 As CamBam.Geom.Point3F
                    surface_object.GetExtrema(p1, p2)

                    'renvoi ymin ymax
                    min = p1.Y
                    max = p2.Y
                    Return True
                Else
                    MsgBox("not a surface object")
                    Return False
                End If
            Next aent

        Else
            MsgBox("select only one surface object")
            Return False
        End If
        Return Nothing
    End Function
    Public Shared Sub unroll()

        Dim rotation_amount, flatpos As Double

        ' A zero angstep would divide by zero, and a zero step would never advance the Y loop.
        If angstep <= 0 Then Exit Sub
        If stp <= 0 Then Exit Sub
        If ss <= 0 Then Exit Sub

        Dim step_angle As Double = 360 / angstep
        ' Degrees turned per step and X spacing between profiles, e.g. angstep 30, radius 25: 12
        ' degrees and 2*pi*25/30 ≈ 5.236 units, so the flat width is the stock circumference.
        Dim x_stepover As Double = ss * 2 * Math.PI / angstep  'X stepover between profiles
        flatpos = 0    'end point of the first profile surface 


        'preparation pour undobuffer (pour que ctrl+Z refonctionne après l'outil)
        CamBamUI.MainUI.UndoBuffer.AddUndoPoint("Rot3D_Path")
        ' Registered before the model is turned and new surfaces are added, so one undo restores
        ' both.
        CamBamUI.MainUI.UndoBuffer.Add(surface_object)
        CamBamUI.MainUI.UndoBuffer.Add(CamBamUI.MainUI.ActiveView.CADFile.ActiveLayer.Entities)
        CamBamUI.MainUI.ActiveView.CADFile.Modified = True

        CamBam.ThisApplication.AddLogMessage("Resulting X stepover: " & x_resol & " units")
        CamBam.ThisApplication.AddLogMessage("Number of triangles: " & y_nb_face * angstep * 2)
        CamBam.ThisApplication.AddLogMessage("")

        'declaration of variables
        Dim starttime As Integer            'time stamp at the start of the script
        Dim pt_result1, pt_result2 As PointList
        Dim surf_result As Surface

        'start counting the time it takes to render
        starttime = My.Computer.Clock.TickCount     'time before executing
        ThisApplication.TopWindow.BringToFront()    'send window focus before starting


        Dim pl As Polyline = New Polyline() 'create line
        Dim surf_collection As New System.Collections.ArrayList     'allocate collection of surfaces for grouping them later
        Dim nb_entities As Integer = CamBamUI.MainUI.ActiveView.CADFile.ActiveLayer.Entities.Count  'entities in the drawing before the run

        'make the first profile path and calculate the rotation axis position
        pt_result1 = GenerateAxialPath(surface_object, zmin, ss, min, max, flatpos, stp)
        If abort = True Then Exit Sub
        RotateModel(surface_object, step_angle, False)
        flatpos += x_stepover

        ' Runs angstep times, e.g. 0, 12 … 348 for 30 steps. Each pass joins the previous profile
        ' to one taken one step further round, so the last strip ends at 360 degrees and closes
        ' the unroll.
        For rotation_amount = 0 To 360 - step_angle / 2 Step step_angle

            'draw poly -----------------------------------------------------------------------
            If showpoly = True Then
                pl = pt_result1.ToPolyline
                pl.Closed = False
                CamBamUI.MainUI.ActiveView.CADFile.Add(pl)
            End If

            pt_result2 = GenerateAxialPath(surface_object, zmin, ss, min, max, flatpos, stp)
            If abort = True Then Exit For

            surf_result = MakeSurfFromPoints(pt_result1, pt_result2)
            If abort = True Then Exit For
            If surf_result IsNot Nothing Then
                CamBamUI.MainUI.ActiveView.CADFile.Add(surf_result)
                surf_collection.Add(surf_result)
                CamBamUI.MainUI.ActiveView.UpdateViewport()
            Else
                CamBam.ThisApplication.AddLogMessage("surface is nothing")
                Exit For
            End If

            pt_result1.Points.Clear()
            pt_result1.CloneFrom(pt_result2)


            RotateModel(surface_object, step_angle, False)
            flatpos += x_stepover

            ' Everything runs on the UI thread; the Abort button's click is only handled while
            ' DoEvents pumps messages here and in the probing loops.
            Application.DoEvents()
            If abort = True Then
                CamBam.ThisApplication.AddLogMessage("Aborted")
                Exit For
            End If
        Next

        'an aborted run, or one whose strip could not be built, turns the model back by all it was turned
        '(step_angle degrees for each x_stepover in flatpos) and takes what it added out of the drawing
        If abort = True Or surf_result Is Nothing Then
            RotateModel(surface_object, flatpos / x_stepover * step_angle, True)
            CamBamUI.MainUI.ActiveView.CADFile.ActiveLayer.Entities.RemoveRange(nb_entities, CamBamUI.MainUI.ActiveView.CADFile.ActiveLayer.Entities.Count - nb_entities)
            Exit Sub
        End If

        'draw poly -----------------------------------------------------------------------
        If showpoly = True Then
            pl = pt_result2.ToPolyline
            pl.Closed = False
            CamBamUI.MainUI.ActiveView.CADFile.Add(pl)
        End If

        'rotate back the position to the initial state
        'if 3.79 multiply angstep by -1 
        RotateModel(surface_object, step_angle, True)


        'join all created surfaces in a group (decifer the whole thing as we end the tool in the same place as we started) 
        'result is the same width and thickness along the X axis
        CamBamUI.MainUI.ActiveView.Select(surf_collection)
        CamBam.CAD.SurfaceUtils.JoinSurfaces(0.01)
        CamBamUI.MainUI.ActiveView.UpdateViewport()


        'count the time it takes to render
        ThisApplication.AddLogMessage(4, "Duration: " & (My.Computer.Clock.TickCount - starttime) / 1000 & "s")

    End Sub
    Public Shared Sub RotateModel(model As Surface, angle As Double, direction As Boolean)
        'direction = true (increase), direction = false (decrease)

        If direction = False Then angle = angle * -1
        ' Angles are in degrees; false turns the model the negative way.
        model.ApplyTransformation(Matrix4x4F.RotationY(angle / 360 * Math.PI * 2))

    End Sub
    ''' <summary>
    ''' Generate an axial path on cylindrical object
    ''' </summary>
    ''' <param name="model">surface to probe</param>
    ''' <param name="zmin">lowest Z (stock zero)</param>
    ''' <param name="stocksurface">stock radius</param>
    ''' <param name="bound_start">start position along Y</param>
    ''' <param name="bound_end">end position along Y</param>
    ''' <param name="flatpos">X position of the path in the unrolled layout</param>
    ''' <param name="stp">step along Y</param>
    ''' <returns>the points of the path, or Nothing when aborted</returns>
    Public Shared Function GenerateAxialPath(model As Surface, zmin As Double, _
        stocksurface As Double, bound_start As Double, bound_end As Double, _
        flatpos As Double, stp As Double) As PointList

        Dim ldepth As Double
        Dim pointlist As New PointList
        Dim z As Double
        ' The point count is Fix((bound_end-bound_start)/stp)+1 and is the same for every call
        ' with equal bounds and step, which MakeSurfFromPoints needs to pair the two lists.
        For z = bound_start To bound_end Step stp

            'si le model est en 0 sur l'outillage
            ldepth = model.GetZAtPoint(0, z, stocksurface + 1, zmin - 1)
            If ldepth <= zmin Or Double.IsNaN(ldepth) Then
                'si le modele n'est pas en 0 sur l'outillage, on cherche la hauteur dans 1% plusqu'avant
                ldepth = model.GetZAtPoint(0 + stp / 100, z, stocksurface, zmin)
                If ldepth <= zmin Or Double.IsNaN(ldepth) Then
                    ldepth = model.GetZAtPoint(0 - stp / 100, z, stocksurface, zmin)
                    If ldepth <= zmin Or Double.IsNaN(ldepth) Then
                        ldepth = zmin
                    End If
                End If
            End If


            pointlist.Add(flatpos, z, ldepth)
            Application.DoEvents()
            If abort = True Then
                CamBam.ThisApplication.AddLogMessage("Aborted")
                ' Leaves the function returning Nothing, so callers must test abort before using
                ' the result.
                Exit Function
            End If

        Next

        Return pointlist
    End Function
    Public Shared Function MakeSurfFromPoints(pl1 As PointList, pl2 As PointList) As Surface
        Dim s2 As Surface

        ' Fewer than two points make no triangle, and unequal counts would index past the second
        ' list.
        If pl1.Points.Count < 2 Then Return Nothing
        If pl1.Points.Count <> pl2.Points.Count Then Return Nothing

        s2 = New Surface
        'collect the points of both lists
        Dim p3f As Point3FArray = New Point3FArray()
        For Each p1 In pl1.Points
            p3f.Add(p1)
        Next

        For Each p2 In pl2.Points
            p3f.Add(p2)
        Next

        Dim face As New TriangleFace
        Dim lstface As New List(Of TriangleFace)

        'generation  face and vectors
        Dim nvectors As Integer = pl1.Points.Count     'number of points in each list
        ' With n=3 this gives faces (0,1,3), (1,4,3), (1,2,4), (2,5,4): two triangles for each gap
        ' along Y.
        For i = 0 To nvectors - 2  'from first to 2nd to the last, each step makes two triangles between the two lists
            face.A = i
            face.B = i + 1
            face.C = i + nvectors
            lstface.Add(face)

            face.A = i + 1
            face.B = i + nvectors + 1
            face.C = i + nvectors
            lstface.Add(face)

            Application.DoEvents()
            If abort = True Then
                CamBam.ThisApplication.AddLogMessage("Aborted")
                Exit Function

            End If
        Next

        s2.Faces = lstface.ToArray
        s2.Points = p3f

        s2.InvertFaces()

        Return s2

    End Function
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TextTranslation.Translate(Me)

    End Sub
    Private Sub Button_cancel_Click(sender As Object, e As EventArgs) Handles Button_cancel.Click
        Me.Close()
        ThisApplication.TopWindow.BringToFront()
    End Sub
    Private Sub Unroll_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        unit_in_use = CamBamUI.MainUI.ActiveView.CADFile.DrawingUnits
        If unit_in_use = 1 Then
            NumericUpDown_axialstepover.DecimalPlaces = 5
            NumericUpDown_radius.DecimalPlaces = 5
            NumericUpDown_zmin.DecimalPlaces = 5
            NumericUpDown_Ymin.DecimalPlaces = 5
            NumericUpDown_ymax.DecimalPlaces = 5
        End If
        ' The shared values must lie within each control's Minimum and Maximum, otherwise
        ' NumericUpDown throws, e.g. angstep between 1 and 3600.
        NumericUpDown_angstep.Value = angstep
        NumericUpDown_axialstepover.Value = stp
        NumericUpDown_radius.Value = ss
        NumericUpDown_zmin.Value = zmin
        NumericUpDown_Ymin.Value = min
        NumericUpDown_ymax.Value = max
        If showpoly = True Then
            CheckBox_drawpoly.Checked = True
        Else
            CheckBox_drawpoly.Checked = False
        End If
        Button_abort.Enabled = False
        Button_cancel.Enabled = True
        Button_run.Enabled = True

        x_resol = Nothing
        y_nb_face = Nothing

        Label_version_number.Text = "V " & version_number

    End Sub
    Private Sub Button_run_Click(sender As Object, e As EventArgs) Handles Button_run.Click
        angstep = Val(NumericUpDown_angstep.Value)
        stp = Val(NumericUpDown_axialstepover.Value)
        ss = Val(NumericUpDown_radius.Value)
        zmin = Val(NumericUpDown_zmin.Value)
        min = Val(NumericUpDown_Ymin.Value)
        max = Val(NumericUpDown_ymax.Value)
        ' Cleared before each run so an earlier abort does not stop this one at once.
        abort = False

        If CheckBox_drawpoly.Checked = True Then
            showpoly = True
        Else
            showpoly = False
        End If

        Button_run.Enabled = False
        Button_cancel.Enabled = False
        Button_abort.Enabled = True
        calc_nbtriangle()
        unroll()
        Me.Close()
        ThisApplication.TopWindow.BringToFront()

    End Sub

    Private Sub Button_abort_Click(sender As Object, e As EventArgs) Handles Button_abort.Click
        abort = True
    End Sub

    Private Sub calc_nbtriangle()
        x_resol = ss * 2 * Math.PI / angstep
        ' One row for each step along Y, as GenerateAxialPath counts its points, e.g. Y from 0 to 10.5
        ' with step 0.5 gives 21 rows; at 30 angular steps that is 21*30*2 = 1260 triangles.
        y_nb_face = Fix((max - min) / stp)

        Label_resultX.Text = Format(x_resol, "0.####")
        Label_nbtriangles.Text = y_nb_face * angstep * 2
    End Sub

    Private Sub NumericUpDown_angstep_Validated(sender As Object, e As EventArgs) Handles NumericUpDown_angstep.Validated
        angstep = Val(NumericUpDown_angstep.Value)
        calc_nbtriangle()
    End Sub

    Private Sub NumericUpDown_axialstepover_Validated(sender As Object, e As EventArgs) Handles NumericUpDown_axialstepover.Validated
        stp = Val(NumericUpDown_axialstepover.Value)
        calc_nbtriangle()
    End Sub

    Private Sub NumericUpDown_Ymin_Validated(sender As Object, e As EventArgs) Handles NumericUpDown_Ymin.Validated
        min = Val(NumericUpDown_Ymin.Value)
        calc_nbtriangle()
    End Sub

    Private Sub NumericUpDown_ymax_Validated(sender As Object, e As EventArgs) Handles NumericUpDown_ymax.Validated
        max = Val(NumericUpDown_ymax.Value)
        calc_nbtriangle()
    End Sub

    Private Sub NumericUpDown_radius_Validated(sender As Object, e As EventArgs) Handles NumericUpDown_radius.Validated
        ss = Val(NumericUpDown_radius.Value)
        calc_nbtriangle()
    End Sub
End Class
