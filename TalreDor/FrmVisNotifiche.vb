Imports System.Windows.Forms
Imports System.Xml
Public Class FrmVisNotifiche
    Dim Ge As New GeneralCls.GeneralCls
    Private Sub pApriPortale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pApriPortale.Click
        ApriPortalePartner()


    End Sub

    Private Sub pSalvaSuFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub LoadTreeView(ByVal Container As Control, _
                             ByVal Tv As TreeView, _
                             ByVal strSrcFileName As String, _
                             Optional ByVal Colorize As Boolean = True)
        Dim objReader As System.IO.FileStream = Nothing

        ' Lock the UI ( Good idea to avoid user strange behaviors )
        Tv.BeginUpdate()
        Container.Visible = False
        Tv.Enabled = False
        Tv.Visible = False
        Tv.Nodes.Clear()

        Try

            ' Create new XmlDataDocument
            Dim xmlDoc As New XmlDataDocument
            ' With no resolver, DTDs or external entities referenced by the notification file are
            ' not fetched while loading.
            xmlDoc.XmlResolver = Nothing

            ' Open file stream to file to load the XML contents
            objReader = New IO.FileStream(strSrcFileName, IO.FileMode.Open, IO.FileAccess.Read)
            xmlDoc.Load(objReader)

            ' Load XML contents in the TreeView
            Dim nodeXml As XmlNode
            nodeXml = xmlDoc.DocumentElement

            ' Alimenta TreeView e imposta interfaccia
            Tv.Nodes.Add(New TreeNode(xmlDoc.DocumentElement.Name))

            If Tv.Nodes.Count > 0 Then
                Dim tNode As TreeNode
                tNode = Tv.Nodes(0)
                ' The root tree node carries only the document element name; AddNode fills in
                ' everything below it.
                AddNode(Tv, nodeXml, tNode, Colorize)
            End If

        Catch xmlEx As XmlException
            Cursor.Current = Cursors.Default
            MessageBox.Show(xmlEx.Message)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(ex.Message)
        Finally
            ' Clean up and UNLOCK the UI
            Tv.Enabled = True
            ' Expanding before EndUpdate lets the whole tree paint once.
            Tv.ExpandAll()
            Tv.EndUpdate()
            Tv.Visible = True
            Container.Visible = True
            ' Closed in Finally so the file is released even when parsing fails.
            If objReader IsNot Nothing Then objReader.Close()
        End Try
    End Sub

    Private Sub AddNode(ByVal tv As TreeView, ByVal inXmlNode As XmlNode, ByVal inTreeNode As TreeNode, Optional ByVal Colorize As Boolean = True)
        Dim xNode As XmlNode
        Dim tNode As TreeNode
        Dim nodeList As XmlNodeList
        Dim i As Integer

        ' Loop through the XML nodes until the leaf is reached.
        ' Add the nodes to the TreeView during the looping process.
        If inXmlNode.HasChildNodes Then
            nodeList = inXmlNode.ChildNodes
            For Each xNode In nodeList
                tNode = New TreeNode(xNode.Name)
                inTreeNode.Nodes.Add(tNode)
                AddNode(tv, xNode, tNode)
            Next
        ElseIf inXmlNode.NodeType <> XmlNodeType.Element Then
            ' A non-element node with no children (usually a text node) is folded into its parent: <A>x</A>
            ' shows as "A = x", and the extra tree node is dropped.
            If Colorize Then inTreeNode.Parent.ForeColor = Color.Blue
            inTreeNode.Parent.Text += " = " + inXmlNode.InnerText.ToString
            ' We get here when the node has no child nodes. i.e This is the false condition of recursive function
            tv.Nodes.Remove(inTreeNode)
        End If
    End Sub

    Private Sub FrmVisNotifiche_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The file path is read from this hidden label, so it must be set before the form loads.
        LoadTreeView(Me, TreeView1, LbFileNotificaXml.Text)

    End Sub
    Private Sub ApriPortalePartner()
        GeneralCls.GeneralCls.VisitaUrl("https://fatturazioneelettronica.selnora.it/#login")
    End Sub

    Private Sub FileNotificaXml_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub pScarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pScarica.Click
        Dim p As String = Ge.SfogliaCartelle("C:\", "")
        ' An empty path means no folder was chosen, so nothing is copied.
        If p <> "" Then
            FileCopy(LbFileNotificaXml.Text, p & "\" & LbNomeFileNotifica.Text)
        End If


    End Sub

    Private Sub pSalvaRosso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pSalvaRosso.Click
        ' CkSalva is disabled in the designer, so only this click checks it; together with
        ' DialogResult OK it records that Salva was pressed.
        CkSalva.Checked = True

        Refresh()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Nota_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Nota.zLeave

    End Sub
End Class
