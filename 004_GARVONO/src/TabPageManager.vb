Option Strict Off
Option Explicit On
''' <summary>
''' Shows and hides tab pages by rebuilding the control's page list from the pages recorded at
''' construction, in their original order.
''' </summary>
Public Class TabPageManager
    Private _tabPageInfos() As TabPageInfo = Nothing
    Private _tabControl As System.Windows.Forms.TabControl = Nothing

    Private Class TabPageInfo
        Public TabPage As System.Windows.Forms.TabPage
        Public Visible As Boolean

        Public Sub New(ByVal page As System.Windows.Forms.TabPage, ByVal v As Boolean)
            Me.TabPage = page
            Me.Visible = v
        End Sub
    End Class

    Public Sub New(ByVal crl As System.Windows.Forms.TabControl)
        _tabControl = crl
        ' Only pages present at construction are tracked, and all start visible. An index passed
        ' later must lie within this recorded range.
        ReDim _tabPageInfos(_tabControl.TabPages.Count - 1)

        For i As Integer = 0 To _tabControl.TabPages.Count - 1
            _tabPageInfos(i) = New TabPageInfo(_tabControl.TabPages(i), True)
        Next
    End Sub

    Public Sub ChangeTabPageVisible(ByVal index As Integer, ByVal v As Boolean)

        ' An unchanged visibility returns at once and leaves the control untouched.
        If _tabPageInfos(index).Visible = v Then
            Return
        End If
        _tabPageInfos(index).Visible = v

        _tabControl.SuspendLayout()

        ' Clearing and re-adding every visible page puts a re-shown page back at its original
        ' position instead of at the end. No page is selected while the pages are rebuilt.
        _tabControl.SelectedIndex = -1
        _tabControl.TabPages.Clear()

        For i As Integer = 0 To _tabPageInfos.Length - 1
            If _tabPageInfos(i).Visible = True Then
                _tabControl.TabPages.Add(_tabPageInfos(i).TabPage)
            End If
        Next

        _tabControl.ResumeLayout()
    End Sub
End Class
