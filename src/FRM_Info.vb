''' <summary>
''' Each link label on this form opens a fixed web address when clicked. The handlers share no
''' state, can fire in any order, and each hands its address to Process.Start.
''' </summary>
Public Class FRM_Info

    Private Sub LBL_Linpack_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LBL_Linpack.LinkClicked
        ' The Process object that Process.Start returns is discarded, so the form keeps no handle
        ' to whatever opens the page.
        Process.Start("http://software.intel.com/en-us/articles/intel-math-kernel-library-linpack-download/")
    End Sub

    Private Sub LBL_OHM_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LBL_OHM.LinkClicked
        Process.Start("http://openhardwaremonitor.org/")
    End Sub

    Private Sub LBL_LinX_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LBL_LinX.LinkClicked
        Process.Start("http://www.xtremesystems.org/forums/showthread.php?t=201670")
    End Sub

    ''' <summary>
    ''' Like the other handlers, this one ignores the clicked link's data in e and always opens the
    ''' same address.
    ''' </summary>
    Private Sub LBL_TreeListView_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LBL_TreeListView.LinkClicked
        Process.Start("http://www.codeproject.com/Articles/23746/TreeView-with-Columns")
    End Sub

    Private Sub LBL_Icone_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LBL_Icone.LinkClicked
        Process.Start("http://p.yusukekamiyamane.com/")
    End Sub

    Private Sub LBL_ycruncher_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LBL_ycruncher.LinkClicked
        ' No error handling surrounds this call, so a failure to start the address propagates out
        ' of the click handler.
        Process.Start("http://www.numberworld.org/y-cruncher/")
    End Sub

End Class
