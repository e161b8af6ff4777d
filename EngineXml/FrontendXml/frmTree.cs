using System;
using System.IO;
using System.Windows.Forms;
using FrontendXml;

namespace eTree
{
    /// <summary>Shows the XML file named in Dati.FileName as a tree of its elements.</summary>
    public class frmTree : Form
    {
        private TreeView treeView;

        public frmTree()
        {
            this.treeView = new System.Windows.Forms.TreeView();
            this.SuspendLayout();
            this.treeView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.treeView.Name = "treeView";
            this.ClientSize = new System.Drawing.Size(700, 600);
            this.Controls.Add(this.treeView);
            this.Name = "frmTree";
            this.Load += new System.EventHandler(this.frmTree_Load);
            this.ResumeLayout(false);
        }

        private void frmTree_Load(object sender, EventArgs e)
        {
            Text = Dati.FileName;
            if (Dati.isXmlValid())
            {
                new TreeViewDesigner { treeView = treeView, xmlcontent = File.ReadAllBytes(Dati.FileName) }.Load();
            }
        }
    }
}
