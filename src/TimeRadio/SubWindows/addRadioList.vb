' Manages the list of manually added radio entries held by the shared toolManager instance and
' shows it in a checked list box. Each refresh clears the box and rebuilds it from getManualStr,
' so item i in the box matches position i in that collection. The check handler relies on that
' match to write each item's checked state back to its manualRadio. Adding, loading from the web
' and refreshing all finish by rebuilding the box. Submit calls delAllManualRadio and then
' addAllSelManualRadio before closing.
Imports WebProgram
Namespace TimeRadio.SubWindows
Public Class addRadioList
    Private tmp As manualStr
    Private toolMan As toolManager = toolManager.getInstance
    Public Sub New()
        InitializeComponent()
        updateManualList()
    End Sub


    Private Sub updateManualList()
        checkedListBox1.Items.Clear()

        ' The field is reloaded here so that later handlers work on the same collection the box
        ' was built from.
        tmp = toolMan.getManualStr()
        For i As Integer = 0 To tmp.Count - 1
            Dim ms As manualRadio = tmp.Retrieve(i)
            checkedListBox1.Items.Add(ms.name)
            ' Index i is the item just added, because the box was cleared first; its check mark
            ' starts from the stored isSelect flag.
            checkedListBox1.SetItemChecked(i, ms.isSelect)
        Next
    End Sub

    Private Sub manualButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim radioName As String = ""
        Dim radioAddress As String = ""

        radioName = DocuTrackProSE.InputBoxDialog.InputBox("prompt", "請輸入電台名稱", "")
        ' The address prompt appears only after a non-empty name, so an empty name skips the add.
        If radioName <> "" Then
            radioAddress = DocuTrackProSE.InputBoxDialog.InputBox("prompt", "請輸入電台位址", "")
        End If

        ' Because AndAlso short-circuits, addManualRadio runs only when both inputs are non-empty.
        ' A False result from it shows the duplicate-name message.
        If (radioName <> "" AndAlso radioAddress <> "") AndAlso (toolMan.addManualRadio(radioName, radioAddress, True) = False) Then
            MessageBox.Show("清單中已有相同的電台名稱" & vbLf)
        End If

        ' The box is rebuilt even when nothing was added.
        updateManualList()
    End Sub


    Private Sub checkedListBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim index As Integer = checkedListBox1.IndexFromPoint(e.X, e.Y)

        ' A tooltip is set only when the pointer is over an item and more than 20 pixels from the
        ' box's left edge.
        If index <> -1 AndAlso e.X > 20 Then
            tmp = toolMan.getManualStr()
            For i As Integer = 0 To tmp.Count - 1
                Dim ms As manualRadio = tmp.Retrieve(i)

                ' Entries are matched by display name, and the first match wins; the tooltip shows
                ' that entry's url.
                If ms.name = checkedListBox1.Items(index).ToString() Then
                    Me.toolTip1.SetToolTip(Me.checkedListBox1, ms.url)
                    Exit For
                End If
            Next
        End If
    End Sub


    Private Sub checkedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub checkedListBox1_Move(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub updateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        updateManualList()
    End Sub

    Private Sub submitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        toolMan.delAllManualRadio()
        toolMan.addAllSelManualRadio()
        Me.Close()
    End Sub


    Private Sub checkedListBox1_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        tmp = toolMan.getManualStr()
        ' e.Index can be used with Retrieve because the box order mirrors the collection order.
        ' ItemCheck fires before the state changes, so NewValue holds the state being applied.
        Dim ms As manualRadio = tmp.Retrieve(e.Index)

        If e.NewValue = CheckState.Checked Then
            ms.isSelect = True
        Else
            ms.isSelect = False
        End If
    End Sub

    Private Sub fromWEBButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The version is set to "fix" before the web fetch, and the box is rebuilt afterwards to
        ' show whatever the manager now holds.
        toolMan.radioListVersion = "fix"
        toolMan.getWebRadioSite(False)
        updateManualList()
    End Sub

    Private Sub addRadioList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub deleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If checkedListBox1.SelectedItems.Count > 0 Then
            ' This local tmp hides the field. The entry is removed by its display text from both
            ' the manager and the box, without a full rebuild.
            Dim tmp As String = checkedListBox1.GetItemText(checkedListBox1.SelectedItem)
            toolMan.delManualRadio(tmp)
            checkedListBox1.Items.Remove(checkedListBox1.SelectedItem)
        End If
    End Sub

End Class
End Namespace
