''' <summary>
''' Shows the interface tree and saves its checked nodes as an XML command config.
''' Tree_Interface.loadInterfaceTreeFromFile must run before construction, because the constructor
''' copies its nodes. Saving writes one Interface element for each checked node, in depth-first
''' order.
''' </summary>
Public Class cOUT_Automation_Explorer_Dialog
    Public Sub New(ByVal bShowTree As Boolean, ByVal bAllowSave As Boolean)
        Call InitializeComponent()
        If bShowTree Then InterfaceTreeView.Nodes.AddRange(Tree_Interface.InterfaceTreeNodes.ToArray())
        SaveButton.Enabled = bAllowSave
    End Sub

    ''' <summary>
    ''' Writes the checked nodes, each named by its path in the tree, to the OUT command config.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        ' Save fails on a missing folder, so the folder is made first; an existing one is left as
        ' it is.
        System.IO.Directory.CreateDirectory(gsOutputPath)
        Dim oConfig As New XElement("OUTCommandConfig")
        addCheckedNodes(InterfaceTreeView.Nodes, oConfig)
        oConfig.Save(gsOutputPath & gsDefaultOutCmdFileName)
    End Sub

    Private Sub addCheckedNodes(ByVal oNodes As TreeNodeCollection, ByVal oConfig As XElement)
        For Each oNode As TreeNode In oNodes
            If oNode.Checked Then oConfig.Add(New XElement("Interface", New XAttribute("path", oNode.FullPath)))
            ' Recursion also runs under unchecked nodes, so a checked child of an unchecked parent
            ' is still written.
            addCheckedNodes(oNode.Nodes, oConfig)
        Next
    End Sub
End Class
