Imports Xunit

' Windows Forms under Mono is not safe to drive from several threads at once, so the tests that
' create forms run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Form1 as the program builds it: My.Application's main form is the form's default instance.
''' Run under Xvfb (xvfb-run -a), as the form needs a display.
''' </summary>
Public Class Form1Tests

    <Fact>
    Public Sub Form1OpensWithBothTabsAndItsControlsLoaded()

        Dim frm As dataSync.Form1 = dataSync.My.MyProject.Forms.Form1
        Try
            ' Show raises Load, as Application.Run does for the main form.
            frm.Show()
            Application.DoEvents()

            Assert.Equal(New String() {"Shipping", "Data Sync"}, _
                         frm.TabControl1.TabPages.Cast(Of TabPage).Select(Function(tab) tab.Text).ToArray)
            Assert.Same(frm.TabPage2, frm.lbxNewOrders.Parent)
            Assert.Same(frm.TabPage1, frm.dgvNotImported.Parent)
            Assert.Equal(5, frm.dgvOrderItems.Columns.Count)
            Assert.NotNull(frm.PictureBox1.Image)
            Assert.Equal("dataRebel just opened", frm.lblLastExecuted.Text)
            ' Load has given the connections the settings' connection strings.
            Assert.Contains("Initial Catalog=MiddleMan", frm.dbConnMM.ConnectionString)
            Assert.Contains("127.0.0.1", frm.dbConnSF.ConnectionString)
        Finally
            frm.Close()
        End Try

    End Sub

End Class
