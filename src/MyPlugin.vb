Imports CamBam.CAD
Public Class MyPlugin

    Public Shared Sub InitPlugin(ByRef ui As CamBam.UI.CamBamUI)

        Dim plugin As New ToolStripMenuItem ' This example shows a top level menu item

        plugin.Text = "UnRoll 3D model"
        AddHandler plugin.Click, AddressOf plugin_clicked
        ui.Menus.mnuPlugins.DropDownItems.Add(plugin)
    
        ' Units come once from the drawing active at load time.
        Unroll3D_form.unit_in_use = CamBam.UI.CamBamUI.MainUI.ActiveView.CADFile.DrawingUnits
        ' Unit code 1 gets inch-sized defaults, a step of 1/64 = 0.015625; any other unit gets the
        ' metric-sized ones.
        If Unroll3D_form.unit_in_use = 1 Then
            Unroll3D_form.ss = 1
            Unroll3D_form.stp = 1.0 / 64.0
        Else
            Unroll3D_form.ss = 25
            Unroll3D_form.stp = 1
        End If
        Unroll3D_form.min = 0
        Unroll3D_form.max = 1
        Unroll3D_form.zmin = 0
        Unroll3D_form.angstep = 60
        Unroll3D_form.showpoly = False
        Unroll3D_form.abort = False

        ' get version
        Unroll3D_form.version_number = FileVersionInfo.GetVersionInfo(My.Application.Info.DirectoryPath & "\plugins\UnRoll.dll").ProductVersion


    End Sub

    ' This is the event hander for the plugin menu item
    Public Shared Sub plugin_clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As Form
        Dim child_form As Form

        ' see if the form is already open
        For Each frm In Application.OpenForms
            ' A repeat click while the window is open does nothing, provided the form's Name is
            ' this string.
            If frm.Name = "Unroll3D_form" Then
                Exit Sub
            End If
        Next frm

        If (Unroll3D_form.TestShape()) Then
            ' create the form if it is not open
            child_form = New Unroll3D_form()
            ' Owned forms stay above their owner and close with it.
            CamBam.ThisApplication.TopWindow.AddOwnedForm(child_form)
            child_form.Show()
        End If
    End Sub

End Class
