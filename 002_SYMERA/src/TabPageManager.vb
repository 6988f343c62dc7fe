''' <summary>
''' Lets tab pages be hidden and shown while keeping their original order. The constructor records
''' every page of the TabControl as visible, and ChangeTabPageVisible rebuilds the control's page
''' collection from that list.
''' </summary>
Public Class TabPageManager
    Private _tabPageInfos As TabPageInfo() = Nothing
    Private _tabControl As TabControl = Nothing
    Public Sub New(ByVal crl As TabControl)
        _tabControl = crl
        ReDim _tabPageInfos(_tabControl.TabPages.Count - 1)
        For n As Integer = 0 To _tabControl.TabPages.Count - 1
            _tabPageInfos(n) = New TabPageInfo(_tabControl.TabPages(n), True)
        Next
    End Sub

    Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)
        ' When the visibility is unchanged the method returns early, avoiding a needless clear and
        ' rebuild.
        If _tabPageInfos(index).Visible = v Then Exit Sub
        _tabPageInfos(index).Visible = v
        _tabControl.SuspendLayout()
        ' Clearing and then re-adding the pages in recorded order puts a shown page back at its
        ' original position.
        _tabControl.TabPages.Clear()
        For n As Integer = 0 To _tabPageInfos.Length - 1
            If _tabPageInfos(n).Visible Then
                _tabControl.TabPages.Add(_tabPageInfos(n).TabPage)
            End If
        Next
        _tabControl.ResumeLayout()
    End Sub

    Private Class TabPageInfo
        Public Sub New(ByVal page As TabPage, ByVal v As Boolean)
            TabPage = page
            Visible = v
        End Sub
        Public TabPage As TabPage
        Public Visible As Boolean
    End Class
End Class
