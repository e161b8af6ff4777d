using System;
using System.Windows.Forms;
using System.IO;
using System.Xml;

namespace FrontendXml
{
    /// <summary>
    /// Fills treeView from xmlcontent; parse errors land in xmlEx and other errors in ex instead of
    /// being thrown, so callers must check both.
    /// </summary>
    public class TreeViewDesigner
    {
        public System.Windows.Forms.TreeView treeView { get; set; }
        public byte[] xmlcontent { get; set; }
        
        public XmlException xmlEx { get; private set; }
        public Exception ex { get; private set; }

        private Extensions.Logger myLogger = new Extensions.Logger();


        public void Load()
        {
            if (treeView ==  null)
                return;
            // Hidden and disabled while being rebuilt, and always restored in finally even when
            // loading fails.
            treeView.Enabled = false;
            treeView.Visible = false;
            try
            {
                this.xmlEx = null;
                this.ex = null;
                treeView.Nodes.Clear();
                XmlDocument xDoc = new System.Xml.XmlDocument();
                // With no resolver, external entities and DTDs are not fetched while parsing.
                xDoc.XmlResolver = null;
                xDoc.Load(new System.IO.MemoryStream(xmlcontent));
                #region
                //SELEZIONA IL NODO ROOT
                treeView.Nodes.Add(new TreeNode(xDoc.DocumentElement.Name));
                //istanzo il TreeNode corrente con la root del TreeView come primo elemento 
                TreeNode tNode = new TreeNode();
                tNode = this.treeView.Nodes[0];
                //istanzio un nodo XML sulla base del nodo corrente 
                System.Xml.XmlNode inXNode = xDoc.DocumentElement;
                //richiamo la funzione di aggiunta nodi e di scandaglio nodi 

                FunzRicorsivaAggiungiNodo(ref inXNode, ref tNode);
                #endregion
                this.treeView.ExpandAll();
            }
            catch( XmlException x)
            {
                this.xmlEx = x;
            }
            catch (Exception x)
            {
                this.ex = x;
            }
            finally
            {
                treeView.Enabled = true;
                treeView.Visible = true;
            }
        }
        /// <summary>
        /// Adds one tree node per XML child, labelled with its name and full inner text; a leaf
        /// node's label is replaced by its trimmed outer XML.
        /// </summary>
        private void FunzRicorsivaAggiungiNodo(ref XmlNode inXNode, ref TreeNode inTNode)
        {
            if (inXNode.HasChildNodes)
            {
                XmlNode xNode;
                TreeNode tNode;
                XmlNodeList nodeList = inXNode.ChildNodes;
                for (int i = 0; i <= nodeList.Count - 1; i++)
                {
                    xNode = inXNode.ChildNodes[i];
                    inTNode.Nodes.Add(new TreeNode(xNode.Name + " " + xNode.InnerText));
                    if (!xNode.HasChildNodes)
                    {
                        tNode = inTNode.FirstNode;
                    }
                    // Children are added in order, so index i refers to the node just added for
                    // child i.
                    tNode = inTNode.Nodes[i];
                    FunzRicorsivaAggiungiNodo(ref xNode, ref tNode);
                }
            }
            else
            {
                //si raggiunge questo punto nel momento in cui sul ramo dell'xml 
                //non ci sono più nodi-figli, a quel punto si riferisce al Tag del 
                //TreeView il nodo (frase) dell'xml 
                inTNode.Text = inXNode.OuterXml.Trim();
            }
        }
    }
}
