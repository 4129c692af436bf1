Imports Honeywell.DataCollection
Imports Honeywell.DataCollection.Decoding
Imports Honeywell.DataCollection.WinCE.Decoding 'DECODER SPECIFIC

Partial Public Class frmSymbology

    Dim ctrl As DecodeControl

    <CLSCompliant(False)> _
    Public Sub New(ByRef ctlDecode As DecodeControl)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ctrl = ctlDecode
        ' Item index i is cast straight to SymID, so the list order must match SymID numbering;
        ' adding or reordering items shifts every mapping.
        For i As Integer = 0 To listView1.Items.Count - 1
            Try
                listView1.Items(i).Checked = ctrl.IsSymbologyEnabled(CType(i, Honeywell.DataCollection.Decoding.SymID))
            Catch ex As Honeywell.DataCollection.Decoding.DecodeException
                listView1.Items(i).Checked = False

                ' Red marks an item the decoder rejected; it is shown unchecked.
                listView1.Items(i).BackColor = Color.Red
            End Try
        Next
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        For i As Integer = 0 To listView1.Items.Count - 1 'Select all symbologies in the list 
            listView1.Items(i).Checked = True 'once selected for displaying in the listView
        Next

        ctrl.EnableSymbology(CType(100, SymID), True) 'and enabling to decode 
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        For i As Integer = 0 To listView1.Items.Count - 1
            listView1.Items(i).Checked = False 'Clear all symbologies from listview
        Next

        ctrl.EnableSymbology(CType(100, SymID), False)
    End Sub

    Private Sub listView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listView1.SelectedIndexChanged

    End Sub

    Private Sub frmSymbology_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The SymID 100 call runs first so that, after the loop, only checked items are enabled; a
        ' DecodeException on one item is swallowed and the loop continues.
        ctrl.EnableSymbology(CType(100, SymID), False) 'Once the confguration is closed, disable all symbologies and 


        For i As Integer = 0 To listView1.Items.Count - 1 'Enable only selected ones 
            Try
                If listView1.Items(i).Checked Then
                    ctrl.EnableSymbology(CType(i, SymID), True)
                End If
            Catch ex As DecodeException
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Only the checkboxes change here; the decoder is updated when the form closes. An item is
    ''' checked when its flags have the Enable bit set.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        For i As Integer = 0 To listView1.Items.Count - 1
            Dim cfg As New SymbologyConfig(CType(i, SymID))
            listView1.Items(i).Checked = Not ((cfg.flags And SymbologyFlags.Enable) = 0)
        Next
    End Sub
End Class 'frmSymbology
