''' <summary>
''' The tab control of the result and state tabs. It adds nothing to TabControl but what Mono
''' needs: Mono reads SelectedTab on Enter without checking that the selected index still names
''' a page (it keeps a designer's 0 while there are no pages, and a removed last page's index
''' until the removal has finished), where .NET reports no selected tab.
''' </summary>
Public Class TabcontrolADV
    Inherits TabControl

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        If SelectedIndex < TabCount Then MyBase.OnEnter(e)
    End Sub
End Class
