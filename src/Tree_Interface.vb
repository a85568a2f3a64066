''' <summary>
''' Loads the interface tree from the template folder for the OUT Automation Explorer window.
''' </summary>
Public Module Tree_Interface
    ''' <summary>
    ''' The top nodes of the interface tree, one for each element below the template's root.
    ''' </summary>
    Public InterfaceTreeNodes As New List(Of TreeNode)

    ''' <summary>
    ''' Reads InterfaceTree.xml in gsTreeFolderPath; where it is missing the tree stays empty.
    ''' </summary>
    Public Sub loadInterfaceTreeFromFile()
        InterfaceTreeNodes.Clear()
        Dim sTreeFile As String = gsTreeFolderPath & "InterfaceTree.xml"
        If Not System.IO.File.Exists(sTreeFile) Then Return
        For Each oElement As XElement In XElement.Parse(System.IO.File.ReadAllText(sTreeFile)).Elements()
            InterfaceTreeNodes.Add(toTreeNode(oElement))
        Next
    End Sub

    Private Function toTreeNode(ByVal oElement As XElement) As TreeNode
        Dim oNode As New TreeNode(CStr(oElement.Attribute("name")))
        For Each oChild As XElement In oElement.Elements()
            oNode.Nodes.Add(toTreeNode(oChild))
        Next
        Return oNode
    End Function
End Module
