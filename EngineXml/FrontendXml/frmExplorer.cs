using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using System.Windows.Forms;
using Utility;

namespace FrontendXml
{
    public partial class frmExplorer : Form
    {
        internal class Filter
        {
            internal string display { get; set; }
            internal string value { get; set; }
        }
        /// <summary>
        /// Node whose Folder tag is the folder shown in the grid. It may be a detached TreeNode
        /// made just to carry a Folder for a path the tree cannot reach, so code should not assume
        /// it has a parent or belongs to tree.
        /// </summary>
        TreeNode CurrentNode;
        /// <summary>
        /// Set true only by Apri just before Close; the FormClosing handler reads it to tell an
        /// accepted close from a user close.
        /// </summary>
        bool reason = false;
        /// <summary>
        /// The top node built once by addFirstLevelNodes; its direct children are the known
        /// folders, the drives and, last, the network node. Most tree helpers return early while it
        /// is null.
        /// </summary>
        TreeNode ROOT = null;
        /// <summary>
        /// While true, BeforeSelect skips buildnodes and AfterSelect returns at once, so selections
        /// made by code do not reload nodes or refill the grid a second time. Every method that
        /// sets it clears it again, in a finally block or right after the grid is filled.
        /// </summary>
        bool disableEvents = false;
        /// <summary>
        /// While true, Tree_BeforeExpand does nothing, so code can expand network nodes without
        /// loading children or starting a new discovery.
        /// </summary>
        bool skipBeforeExpand = false;
        /// <summary>
        /// Names given to the two kinds of blank technical child nodes; they are matched on
        /// TreeNode.Name, not on the visible text.
        /// </summary>
        const string ReteDummyNodeName = "rete_dummy";
        const string ReteSearchingNodeName = "rete_searching";
        /// <summary>
        /// Longest wait for NetServerEnum; after it discovery goes on with only the computers found
        /// through mapped drives.
        /// </summary>
        const int ReteDiscoveryTimeoutMs = 4000;
        /// <summary>
        /// True from the start of a background discovery until its result is applied on the UI
        /// thread; a second request in that window only shows the searching node.
        /// </summary>
        bool _reteDiscoveryInCorso = false;
        /// <summary>
        /// Set once a discovery result has been applied; CaricaComputerSottoRete clears it again
        /// when the network node still has no real children, allowing a new search.
        /// </summary>
        bool _reteDiscoveryFatta = false;
        /// <summary>
        /// Incremented for each discovery launched; ApplicaRisultatoDiscoveryRete drops a result
        /// whose captured number no longer matches.
        /// </summary>
        int _reteDiscoveryGen = 0;
        /// <summary>
        /// The file highlighted or accepted; null when nothing usable is selected, and read by
        /// callers after ShowDialog returns.
        /// </summary>
        public FolderItem CurrentFolderItem = null;
        private static Extensions.Logger logger = LOGGERINIT.myLogger;
        /// <summary>
        /// Values passed to the Netapi32 calls: -1 as preferred length lets the API allocate the
        /// whole buffer, 234 (more data) is handled like success with the entries read so far, and
        /// SV_TYPE_ALL asks for every server type.
        /// </summary>
        const int MAX_PREFERRED_LENGTH = -1;
        const int NERR_Success = 0;
        const int ERROR_MORE_DATA = 234;
        const int SV_TYPE_ALL = -1;
        /// <summary>
        /// Share type 0 is the plain disk share, the value EnumeraCondivisioni compares the masked
        /// share type against.
        /// </summary>
        const int STYPE_DISKTREE = 0;
        /// <summary>
        /// Shows the picker modally on a fixed folder with an xml/p7m filter and returns the path
        /// of CurrentFolderItem once the dialog closes. When the user closes without accepting, the
        /// FormClosing handler has left an empty FolderItem there, so the returned value is that
        /// empty item's path.
        /// </summary>
        public static string ImportFile()
        {
            using (frmExplorer dialog = new frmExplorer())
            {
                // The part after the bar becomes FilesFilter, the semicolon list of patterns
                // addFiles matches file names against.
                dialog.Start(@"C:\BRAVANO\FatturaPA", "Fatture elettroniche (xml,p7m)|*.xml;*.p7m");
                dialog.ShowDialog();
                return dialog.CurrentFolderItem.fi_fullpath;
            }
        }
        /// <summary>
        /// True only after Apri accepts a file; the Cancel button sets it false.
        /// </summary>
        public bool Accepted { get; private set; }
        /// <summary>
        /// Segnala che la selezione non e' un file fiscale accettato.
        /// </summary>
        public bool InvalidSelection { get; private set; }
        /// <summary>
        /// Messaggio mostrato a video quando il file non puo' essere utilizzato come fattura elettronica.
        /// </summary>
        public string ErrorText
        {
            // Holds the designer's default message until Invalid or the fake p7m branch of
            // AnalyzeXml replaces it.
            get { return tError != null ? tError.Text : string.Empty; }
        }
        /// <summary>
        /// Display text and pattern joined by a bar, as in a file dialog filter; PrepareFilter may
        /// replace it with the caller's filter.
        /// </summary>
        string CurrentFilter = "Tutti i files (*.*)|*.*";
        /// <summary>
        /// Only the pattern half, such as *.xml;*.p7m, used by addFiles.
        /// </summary>
        string FilesFilter = "*.*";
        /// <summary>
        /// The FolderItem images are static, so every FolderItem shares the pictures set here; the
        /// XML and P7M images come from the same resource. The tree is not built here but in Start.
        /// </summary>
        public frmExplorer()
        {
            InitializeComponent();
            FolderItem.FolderImage = CommonExtend.resizeImage(CommonExtend.getEmbeddedImageDOC(this, "fld.png"), 16, 16);
            FolderItem.DocumentImage = CommonExtend.resizeImage(CommonExtend.getEmbeddedImageDOC(this, "docgen.png"), 16, 16);
            FolderItem.XmlImage = CommonExtend.resizeImage(CommonExtend.getEmbeddedImageDOC(this, "docview.png"), 16, 16);
            FolderItem.P7mImage = CommonExtend.resizeImage(CommonExtend.getEmbeddedImageDOC(this, "docview.png"), 16, 16);
            // The window icon is made from the resized folder bitmap through a GDI icon handle.
            this.Icon = Icon.FromHandle(new Bitmap(FolderItem.FolderImage).GetHicon());
            picUp.Image = CommonExtend.getEmbeddedImageDOC(this, "up.png");
            picFolder.Image = CommonExtend.getEmbeddedImageDOC(this, "fld.png");
            // setGrid binds an empty list before Eventi attaches SelectionChanged, so that first
            // binding does not run the selection logic.
            setGrid();
            Eventi();
        }
        public string Intestazione { get; set; } ="Selezione fattura elettronica";
        public bool ShowPreview { get; set; } = true;
        string StartPath = "";
        /// <summary>
        /// Percorso (facoltativo) su cui posizionare l'albero quando la ricerca dei computer in rete non trova nulla.
        /// </summary>
        public string CartellaSeRete { get; set; } = "";
        /// <summary>
        /// Must be called before ShowDialog. Preview and Open stay disabled until AnalyzeXml
        /// accepts a file; the filter is prepared before buildTreeView because ShowFiles, reached
        /// from there, lists files with FilesFilter. It is also called again when Enter is pressed
        /// in the file name box.
        /// </summary>
        public void Start(string startpath = "", string filter = "Tutti i files (*.*)|*.*")
        {
            // The wait cursor is set on the form and globally, and the finally block restores both
            // even if building the tree throws.
            UseWaitCursor = true;
            Cursor = Cursors.WaitCursor;
            Cursor.Current = Cursors.WaitCursor;
            try
            {
                Text = Intestazione;
                btnPreview.Visible = ShowPreview;
                btnPreview.Enabled = false;
                btnOpen.Enabled = false;

                PrepareFilter(filter);
                this.StartPath = startpath;
                // buildTreeView makes a new image list on each call, but addFirstLevelNodes
                // creates the top nodes only while ROOT is null, so later calls only reposition.
                buildTreeView();
            }
            finally
            {
                UseWaitCursor = false;
                Cursor = Cursors.Default;
                Cursor.Current = Cursors.Default;
            }
        }
        /// <summary>
        /// Builds the combo's table: row 0 comes from CurrentFilter, and row 1 is added only when
        /// the new filter's pattern differs from it. First call with "Fatture elettroniche
        /// (xml,p7m)|*.xml;*.p7m": row 0 is "Tutti i files|*.*", the patterns differ, so row 1 is
        /// added and selected, FilesFilter becomes *.xml;*.p7m and CurrentFilter takes the new
        /// filter. A later call passing CurrentFilter back finds equal patterns and leaves one
        /// selected row.
        /// </summary>
        void PrepareFilter(string filter)
        {
            int selected = 0;
            DataTable table = new DataTable("data");
            table.Columns.Add(new DataColumn("id", typeof(int)));
            table.Columns.Add(new DataColumn("display", typeof(string)));
            table.Columns.Add(new DataColumn("value", typeof(string)));
            DataRow row = table.Rows.Add();
            row["id"] = 0;
            row["display"] = CurrentFilter.Split('|')[0];
            row["value"] = CurrentFilter.Split('|')[1];
            // A filter without a bar adds no row and leaves FilesFilter as it was.
            if (filter.Contains('|'))
            {
                if (filter.Split('|')[1].Trim() != CurrentFilter.Split('|')[1])
                {
                    selected = 1;
                    DataRow custom = table.Rows.Add();
                    FilesFilter = filter.Split('|')[1].Trim();
                    custom["id"] = 1;
                    custom["display"] = filter.Split('|')[0].Trim();
                    custom["value"] = FilesFilter;
                    CurrentFilter = filter;
                }
                else
                    FilesFilter = CurrentFilter.Split('|')[1];
            }
            // The data source is cleared before Items.Clear, because a bound ComboBox does not
            // allow its Items to be changed.
            cbFilter.DataSource = null;
            cbFilter.Items.Clear();
            cbFilter.DisplayMember = "display";
            cbFilter.ValueMember = "value";
            cbFilter.DataSource = table;
            cbFilter.SelectedIndex = selected;
        }
        /// <summary>
        /// Layout of the level 100 entry returned by NetServerEnum, platform id then a pointer to
        /// the Unicode name; each entry is read with Marshal.PtrToStructure at its offset in the
        /// buffer.
        /// </summary>
        private struct SERVER_INFO_100
        {
            public int sv100_platform_id;
            public IntPtr sv100_name;
        }
        /// <summary>
        /// Layout of the level 1 entry returned by NetShareEnum: name pointer, share type and
        /// remark pointer.
        /// </summary>
        private struct SHARE_INFO_1
        {
            public IntPtr shi1_netname;
            public int shi1_type;
            public IntPtr shi1_remark;
        }
        #region eventi
        /// <summary>
        /// Attaches every control handler; called once from the constructor.
        /// </summary>
        private void Eventi()
        {
            // Any mouse release with a node selected clears disableEvents, so the tree handlers
            // work again if code left the flag set.
            this.tree.MouseUp += new MouseEventHandler(delegate (object o, MouseEventArgs e) {
                if (tree.SelectedNode != null) {
                    disableEvents = false;
                }
            });
            // Goes to the parent of CurrentNode's folder, which must be a node with a Folder tag.
            // A fake extension is appended so GetDirectoryName returns the parent:
            // C:\Dati\Fatture\ becomes C:\Dati\Fatture.txt, whose directory is C:\Dati.
            this.picUp.Click += new EventHandler(delegate (object o, EventArgs e) {
                string path = ((Folder)CurrentNode.Tag).Path;
                if (CommonExtend.RightStr(path, 1) == "\\")
                    path = CommonExtend.LeftStr(path, path.Length - 1);
                //create a fake file, so that GetDirectoryName returns the parent folder
                path = path + ".txt";
                var hierarchyPath = System.IO.Path.GetDirectoryName(path);
                // For a UNC path the current node's children are removed, so they are loaded again
                // the next time it is used.
                if (hierarchyPath != null && hierarchyPath.StartsWith(@"\\"))
                {
                    CurrentNode.Nodes.Clear();
                }
                // A two-character result such as a bare drive letter gets its backslash, to match
                // the drive nodes' paths like D:\.
                if (hierarchyPath != null && hierarchyPath.Length == 2 && CommonExtend.RightStr(hierarchyPath, 1) != "\\")
                    hierarchyPath = hierarchyPath + "\\";
                // Only the direct children of ROOT are searched; a deeper parent is not found here
                // and ShowFiles positions the tree on StartPath instead.
                var nodes = ROOT.Nodes.Cast<TreeNode>().ToList();
                TreeNode find = null;
                if (hierarchyPath != null)
                {
                    find = nodes.FirstOrDefault(x => getFolderPathByTag(x.Tag) == hierarchyPath);
                    tree.SelectedNode = find;
                    if (find != null)
                    {
                        CurrentNode = find;
                        disableEvents = false;
                    }
                    this.StartPath = hierarchyPath;
                    ShowFiles();
                    return;
                }
                // Reached only when GetDirectoryName returns null, i.e. when the current folder is
                // already a root.
                MessageBox.Show("Non posso accedere al percorso superiore", "Explorer", MessageBoxButtons.OK, MessageBoxIcon.Information);
            });

            // A user close without a prior Apri leaves CurrentFolderItem as a new empty item
            // instead of null, so callers reading its path after ShowDialog do not hit a null
            // reference.
            this.FormClosing += new FormClosingEventHandler(delegate (object o, FormClosingEventArgs e) {
                if (e.CloseReason == CloseReason.UserClosing && !reason)
                {
                    CurrentFolderItem = new FolderItem();
                }
            });
            // Technical nodes cannot be selected. For other nodes CurrentNode is set before the
            // selection completes and buildnodes loads the subfolders on demand.
            this.tree.BeforeSelect += new TreeViewCancelEventHandler(delegate (object o, TreeViewCancelEventArgs e) {
                if (e.Node != null && IsNodoTecnicoRete(e.Node))
                {
                    e.Cancel = true;
                    return;
                }
                if (!disableEvents)
                {
                    CurrentNode = e.Node;
                    buildnodes();
                }
            });
            // Updates the path bar and the grid for the new node. The first time the network node
            // is selected with no discovery done or running, the search starts and the node is
            // expanded only if it has real children or the searching node to show.
            this.tree.AfterSelect += new TreeViewEventHandler(delegate (object o, TreeViewEventArgs e) {
                if (disableEvents) return;
                if (e.Node != null && IsNodoTecnicoRete(e.Node))
                    return;
                if (e.Node != null)
                    CurrentNode = e.Node;
                var folderR = CurrentNode != null ? CurrentNode.Tag as Folder : null;
                if (folderR != null) tFolder.Text = folderR.Path;
                fillGrid();
                if (e.Node != null && string.Equals(e.Node.ImageKey, "net", StringComparison.OrdinalIgnoreCase)
                    && !_reteDiscoveryFatta && !_reteDiscoveryInCorso) {
                    CaricaComputerSottoRete(e.Node);
                    if (NodoHaFigliReali(e.Node) || TrovaNodoRicercaRete(e.Node) != null)
                        e.Node.Expand();
                }
            });
            // Expansion loads network computers, shares and share subfolders; local folders are
            // loaded by buildnodes on selection instead.
            this.tree.BeforeExpand += new TreeViewCancelEventHandler(this.Tree_BeforeExpand);
            // Collapsing the network node restores its placeholder if it has no real children,
            // keeping the expand sign.
            this.tree.AfterCollapse += new TreeViewEventHandler(delegate (object o, TreeViewEventArgs e) {
                if (e.Node == null) return;
                if (string.Equals(e.Node.ImageKey, "net", StringComparison.OrdinalIgnoreCase))
                    AssicuraNodoReteEspandibile();
            });
            // The designer sets OwnerDrawText, so Tree_DrawNode paints every node.
            this.tree.DrawNode += new DrawTreeNodeEventHandler(this.Tree_DrawNode);

            // Columns 3 and 5 are read by position as the item type and the folder, so a change in
            // the grid's column order changes what these lines read. A non-positive type value is
            // treated as a folder; a folder row opens that folder through StartPath and ShowFiles,
            // a file row calls Apri.
            this.grd.CellDoubleClick += new DataGridViewCellEventHandler(delegate (object o, DataGridViewCellEventArgs e) {
                if (e.RowIndex < 0) return;
                DataGridViewRow row = grd.SelectedRows[0];
                DataGridViewCell cell = row.Cells[3];
                FolderFileType fileType = FolderFileType.Cartella;
                if (cell.Value.ToInt32() > 0) fileType = (FolderFileType)cell.Value.ToInt32();
                if (fileType == FolderFileType.Cartella)
                {
                    Folder folder = row.Cells[5].Value as Folder;
                    this.StartPath = folder.Path;
                    disableEvents = false;
                    ShowFiles();
                    tree.SelectedNode = null;
                }
                if (fileType == FolderFileType.File) Apri();
            });
            // An empty selection or a folder row clears the side panel and disables Open. A file
            // row becomes CurrentFolderItem and is analysed, which decides whether Open and
            // Preview are enabled; the error label is hidden first so a previous error does not
            // stay visible.
            this.grd.SelectionChanged += new EventHandler(delegate (object o, EventArgs e) {
                if (grd.SelectedRows.Count == 0)
                {
                    ClearSelectionUi();
                    return;
                }
                DataGridViewCell cell = grd.SelectedRows[0].Cells[3];
                FolderFileType fileType = FolderFileType.Cartella;
                tError.Visible = false;
                if (cell.Value.ToInt32() > 0) fileType = (FolderFileType)cell.Value.ToInt32();
                if (fileType == FolderFileType.File)
                {
                    setCurrentFolderItem(grd.SelectedRows[0]);
                    if (CurrentFolderItem != null)
                    {
                        txtNomeFile.Text = CurrentFolderItem.fi_nome;
                        AnalyzeXml(CurrentFolderItem.fi_fullpath);
                    }
                }
                else
                {
                    ClearSelectionUi();
                }
            });
            btnPreview.Click += BtnPreview_Click;

            this.btnOpen.Click += new EventHandler(delegate(object o, EventArgs e)
            {
                Apri();
            });
            // reason stays false, so the FormClosing handler also replaces CurrentFolderItem with
            // an empty item.
            this.btnCancel.Click += new EventHandler(delegate(object o, EventArgs e)
            {
                reason = false;
                Accepted = false;
                DialogResult = DialogResult.Cancel;
                Close();
            });
            this.tFolder.Click += new EventHandler(delegate(object o, EventArgs e)
            {
                if (tFolder.Text.Length > 0)
                {
                    tFolder.SelectAll();
                }
            });
            // While the path bar has focus the form has no accept button, so Enter reaches the
            // KeyDown handler below instead of pressing Scegli; LostFocus restores it.
            this.tFolder.GotFocus += new EventHandler(delegate(object o, EventArgs e)
            {
                this.AcceptButton = null;
            });
            this.tFolder.LostFocus += new EventHandler(delegate(object o, EventArgs e)
            {
                this.AcceptButton = this.btnOpen;
            });
            // Enter navigates to the typed path; SuppressKeyPress keeps the key from reaching the
            // text box.
            this.tFolder.KeyDown += new KeyEventHandler(delegate (object o, KeyEventArgs e)
            {
                if (e.KeyCode == Keys.Return)
                {
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                    NavigaACartellaDaBarraPercorso();
                }
            });

            //Apri da campo nome
            this.txtNomeFile.GotFocus += new EventHandler(delegate(object o, EventArgs e)
            {
                if (txtNomeFile.Text.Length > 0)
                {
                    txtNomeFile.SelectAll();
                }
            });
            // Enter restarts Start with the typed text as start path and the current filter;
            // ShowFiles then opens the folder of a file path, or the folder itself.
            this.txtNomeFile.KeyDown += new KeyEventHandler(delegate (object o, KeyEventArgs e)
            {
                if (e.KeyCode == Keys.Return)
                {
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                    Start(txtNomeFile.Text, CurrentFilter);
                }
            });
        }

        /// <summary>
        /// Barra indirizzo: cartella locale, UNC fino alla condivisione (\\server\share), solo server (\\server\ → condivisioni in albero).
        /// </summary>
        private void NavigaACartellaDaBarraPercorso()
        {
            // Spaces and surrounding quotes are removed, so a path pasted as "C:\Fatture\a.xml"
            // becomes usable. An empty bar does nothing.
            string raw = (tFolder.Text ?? string.Empty).Trim().Trim('"');
            if (raw.Length == 0)
                return;
            Cursor = Cursors.WaitCursor;
            try
            {
                try
                {
                    // A path naming an existing file is replaced by its folder; errors from the
                    // check are ignored and the path is kept as typed.
                    if (System.IO.File.Exists(raw))
                        raw = System.IO.Path.GetDirectoryName(raw);
                }
                catch { }

                if (string.IsNullOrEmpty(raw))
                {
                    MessageBox.Show("Percorso non valido o non accessibile.", this.Text, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }

                // A bare drive such as D: becomes D:\, the root directory rather than the drive's
                // current folder.
                if (!raw.EndsWith("\\", StringComparison.Ordinal) && raw.Length == 2 && raw[1] == ':')
                    raw = raw + "\\";

                string onlyServer;
                // \\srv or \\srv\ with no share cannot be listed as a directory, so it is
                // normalised to \\srv\ and shown as the server node with its shares.
                if (TryGetUncServerOnly(raw, out onlyServer))
                {
                    raw = "\\\\" + onlyServer + "\\";
                    this.StartPath = raw;
                    ClearSelectionUi();
                    if (!PosizionaAlberoSuPercorso(raw))
                        MessageBox.Show("Server non raggiungibile o senza condivisioni visibili: \\\\" + onlyServer, this.Text, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    AssicuraNodoReteEspandibile();
                    return;
                }

                //Cartelle locali, unità, UNC tipo \\server\share\...
                bool enAr = false;
                try
                {
                    enAr = Directory.Exists(raw);
                }
                catch { enAr = false; }
                // If the path is not found as typed it is tried once more with a trailing
                // backslash, which is kept when that works.
                if (!enAr && !raw.EndsWith("\\", StringComparison.Ordinal))
                {
                    try
                    {
                        if (Directory.Exists(raw + "\\"))
                        {
                            raw = raw + "\\";
                            enAr = true;
                        }
                    }
                    catch { enAr = false; }
                }

                if (!enAr)
                {
                    MessageBox.Show("Percorso non valido o non accessibile.", this.Text, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    return;
                }

                this.StartPath = raw;
                ClearSelectionUi();
                // When the tree cannot be positioned on the path, a detached node carrying the
                // folder becomes CurrentNode and the grid is filled directly, with disableEvents
                // set around the binding.
                if (!PosizionaAlberoSuPercorso(raw))
                {
                    CurrentNode = new TreeNode();
                    CurrentNode.Tag = new Folder(raw);
                    disableEvents = true;
                    tFolder.Text = raw;
                    List<FolderItem> source = new List<FolderItem>();
                    addDirectories(source, raw);
                    addFiles(source, raw);
                    grd.DataSource = CommonExtend.ToDataTable(source);
                    ApplicaLarghezzaColonne();
                    disableEvents = false;
                }
                // Positioning may have emptied or reshaped the network node, so its expand sign is
                // restored.
                AssicuraNodoReteEspandibile();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, this.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
            finally
            {
                Cursor = Cursors.Default;
            }
        }

        /// <summary>True se path è solo "\\server\" senza share (serve arrivare ad \\server\share\).</summary>
        private static bool TryGetUncServerOnly(string path, out string server)
        {
            // Examples: \\srv\ gives one segment and returns true with server srv; \\srv\dati
            // gives two and returns false; a local path returns false at the first check.
            server = null;
            if (string.IsNullOrEmpty(path) || !path.StartsWith(@"\\", StringComparison.Ordinal))
                return false;
            string[] parts = path.TrimStart(new char[] { '\\' }).Split(new char[] { '\\' }, StringSplitOptions.RemoveEmptyEntries);
            if (parts.Length != 1 || string.IsNullOrEmpty(parts[0]))
                return false;
            server = parts[0];
            return true;
        }
        void ClearSelectionUi()
        {
            // Leaves no file selected, Open and Preview disabled and the error flag cleared; the
            // summary box is shown empty.
            CurrentFolderItem = null;
            txtNomeFile.Text = "";
            tData.Text = "";
            tData.Visible = true;
            tError.Visible = false;
            btnPreview.Tag = null;
            btnPreview.Enabled = false;
            btnOpen.Enabled = false;
            InvalidSelection = false;
        }

        /// <summary>
        /// The Tag is the anonymous object AnalyzeXml stores for a valid file, read through dynamic
        /// because its type has no name here. The invoice bytes are turned into HTML in the WinCoge
        /// print format and shown with FrontEnd.ShowHtml; an empty result shows nothing.
        /// </summary>
        void BtnPreview_Click(object sender, EventArgs e)
        {
            if (btnPreview.Tag == null) return;
            dynamic pack = btnPreview.Tag;
            byte[] data = pack.filepathbytes;
            byte[] bytes = data;
            using (EngineXml.iXML iXML = new EngineXml.iXML(bytes))
            {
                bytes = iXML.oHtml(XmlEnums.FormatoStampa.WinCoge, false);
            }
            if (bytes == null || bytes.Length == 0) return;
            Form _frm = null;
            FrontEnd.ShowHtml(this, bytes, pack.filePath, "", ref _frm, false, data, true, false);
        }
        /// <summary>
        /// Accepts only a non-empty, non-invalid CurrentFolderItem. If the name box was edited, the
        /// path is rebuilt from the parent folder and the typed name: with a.xml highlighted in
        /// C:\F and b.xml typed, C:\F\b.xml must exist and pass AnalyzeXml before it replaces
        /// CurrentFolderItem.
        /// </summary>
        void Apri()
        {
            if (CurrentFolderItem != null && CurrentFolderItem.fi_nome != "")
            {
                if (InvalidSelection)
                    return;
                string _ff = CurrentFolderItem.fi_father.Path + "\\" + txtNomeFile.Text;
                if (CurrentFolderItem.fi_fullpath != _ff)
                {
                    if (!File.Exists(_ff))
                        return;
                    AnalyzeXml(_ff);
                    if (InvalidSelection)
                        return;
                    CurrentFolderItem = new FolderItem()
                    {
                        fi_edit = Folder.getLastEdit(File.GetLastWriteTime(_ff)),
                        fi_father = CurrentFolderItem.fi_father,
                        fi_nome = txtNomeFile.Text,
                        fi_type = FolderFileType.File,
                        fi_size = Folder.getSize(new FileInfo(_ff).Length),
                        fi_fullpath = _ff
                    };
                }
                // reason is set before Close so the FormClosing handler keeps the accepted item.
                reason = true;
                Accepted = true;
                DialogResult = DialogResult.OK;
                Close();
            }
        }
        #endregion

        /// <summary>
        /// Reads name, date and size from columns 1, 2 and 4 by position. Column 5 holds fi_father,
        /// which is the containing folder for a file row but the folder itself for a folder row, so
        /// only file rows are turned into CurrentFolderItem here.
        /// </summary>
        void setCurrentFolderItem(DataGridViewRow row)
        {
            Folder father = row.Cells[5].Value as Folder;
            DataGridViewCell cell = row.Cells[3];
            FolderFileType fileType = FolderFileType.Cartella;
            if (cell.Value.ToInt32() > 0) fileType = (FolderFileType)cell.Value.ToInt32();
            if (fileType == FolderFileType.File)
            {
                var name = row.Cells[1].Value.ToString();
                CurrentFolderItem = new FolderItem()
                {
                    fi_edit = row.Cells[2].Value.ToString(),
                    fi_father = father,
                    fi_nome = name,
                    fi_type = FolderFileType.File,
                    fi_size = row.Cells[4].Value.ToString(),
                    fi_fullpath = father.Path + "\\" + name
                };
            }
        }

        /// <summary>
        /// Keys in this list are what node ImageKey values refer to; code elsewhere also tests them
        /// by name, such as net for the network node, dskwin for the system drive and the dsk
        /// prefix for drives.
        /// </summary>
        ImageList buildImageList()
        {
            ImageList il = new ImageList();
            Image image = CommonExtend.getEmbeddedImageDOC(this, "pc.png");
            il.Images.Add("root", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "desktop.png");
            il.Images.Add("doc", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "doc.png");
            il.Images.Add("desk", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "down.png");
            il.Images.Add("down", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "imgs.png");
            il.Images.Add("imgs", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "mus.png");
            il.Images.Add("mus", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "vid.png");
            il.Images.Add("video", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "dsk.png");
            il.Images.Add("dsk", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "dskwin.png");
            il.Images.Add("dskwin", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "dskusb.png");
            il.Images.Add("dskusb", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "fld.png");
            il.Images.Add("fld", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "docgen.png");
            il.Images.Add("docgen", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "docview.png");
            il.Images.Add("docview", image);
            image = CommonExtend.getEmbeddedImageDOC(this, "net.png");
            il.Images.Add("net", image);
            return il;
        }

        void buildTreeView()
        {
            ImageList il = buildImageList();
            this.tree.ImageList = il;
            addFirstLevelNodes();
        }
        /// <summary>
        /// The top nodes are created only while ROOT is null, in this order: known folders, drives,
        /// network node last. ShowFiles runs on every call to position on StartPath.
        /// </summary>
        void addFirstLevelNodes()
        {
            if (ROOT == null)
            {
                ROOT = Folder.getQuestoPc();
                tree.Nodes.Add(ROOT);
                ROOT.Nodes.Add(Folder.getDesktop());
                ROOT.Nodes.Add(Folder.getDocumenti());
                ROOT.Nodes.Add(Folder.getDownload());
                ROOT.Nodes.Add(Folder.getImmagini());
                ROOT.Nodes.Add(Folder.getMusica());
                ROOT.Nodes.Add(Folder.getVideo());
                addDrives(ROOT);
                ROOT.Nodes.Add(Folder.getRete());
                AssicuraNodoReteEspandibile();
                ROOT.Expand();
            }
            ShowFiles();
            AssicuraNodoReteEspandibile();
        }

        /// <summary>
        /// A file StartPath is replaced by its folder. An accessible path is positioned in the
        /// tree, or shown through a detached node when positioning fails. Otherwise, including an
        /// empty StartPath, the system drive node is selected, and that selection runs BeforeSelect
        /// and AfterSelect, which fill the grid.
        /// </summary>
        void ShowFiles()
        {
            Cursor = Cursors.WaitCursor;
            List<TreeNode> nodes = ROOT.Nodes.Cast<TreeNode>().ToList();
            bool accessibile = false;
            if (StartPath != "")
            {
                //se il percorso di partenza e' un file si parte dalla sua cartella
                if (!CommonExtend.IsDirectory(this.StartPath)) StartPath = System.IO.Path.GetDirectoryName(this.StartPath);
                accessibile = Folder.Accessibile(this.StartPath);
                if (accessibile && !PosizionaAlberoSuPercorso(this.StartPath))
                {
                    CurrentNode = new TreeNode();
                    Folder folder = new Folder(this.StartPath);
                    CurrentNode.Tag = folder;
                    disableEvents = true;
                    tFolder.Text = this.StartPath;
                    List<FolderItem> source = new List<FolderItem>();
                    addDirectories(source, this.StartPath);
                    addFiles(source, this.StartPath);
                    grd.DataSource = CommonExtend.ToDataTable(source);
                    ApplicaLarghezzaColonne();
                    disableEvents = false;
                }
            }
            if (!accessibile)
            {
                // Only direct children of ROOT are searched; if no drive has the dskwin key
                // nothing is selected.
                TreeNode find = nodes.FirstOrDefault(x => x.ImageKey == "dskwin");
                if (find != null) tree.SelectedNode = find;
            }
            AssicuraNodoReteEspandibile();
            Cursor = Cursors.Default;
        }
        /// <summary>
        /// Loads children only once: a server-only UNC node gets its shares unless it already has
        /// real children, and any other node gets its sorted subfolders only while it has no
        /// children at all. Network share nodes carry a placeholder, so their subfolders come from
        /// Tree_BeforeExpand instead.
        /// </summary>
        void buildnodes()
        {
            if (CurrentNode == null || IsNodoTecnicoRete(CurrentNode))
                return;
            Folder folder = CurrentNode.Tag as Folder;
            if (folder == null || string.IsNullOrEmpty(folder.Path)) return;

            //Scorciatoia: \\HOST\ vale come il secondo click: sotto compare la lista \\HOST\share
            if (folder.Path.StartsWith(@"\\") && ContaSegmentiUnc(folder.Path) == 1)
            {
                if (!NodoHaFigliReali(CurrentNode))
                    CaricaCondivisioniServer(CurrentNode, folder.Path);
                return;
            }

            if (CurrentNode.Nodes.Count == 0)
            {
                string[] directories = new string[0];
                try
                {
                    directories = Directory.GetDirectories(folder.Path);
                }
                catch { /* share non accessibile / permessi */ }
                // Unreadable folders and empty ones add nothing, expand nothing and leave the
                // selection as it is.
                if (directories == null || directories.Length == 0) return;
                Array.Sort(directories, StringComparer.OrdinalIgnoreCase);
                foreach (var directory in directories)
                {
                    var nome = Path.GetFileName(directory);
                    CurrentNode.Nodes.Add(Folder.Add(nome, directory + "\\", "fld"));
                }
                CurrentNode.Expand();
                // The node is selected again after expanding so it stays the highlighted one.
                tree.SelectedNode = CurrentNode;
            }
        }
        /// <summary>
        /// Returns the first child of ROOT whose image key is net, case-insensitively, or null
        /// before the tree exists.
        /// </summary>
        TreeNode TrovaNodoRete()
        {
            if (ROOT == null) return null;
            foreach (TreeNode n in ROOT.Nodes) {
                if (string.Equals(n.ImageKey, "net", StringComparison.OrdinalIgnoreCase)) return n;
            }
            return null;
        }

        /// <summary>
        /// Assicura il [+] su Rete senza scansione di rete.
        /// </summary>
        void AssicuraNodoReteEspandibile()
        {
            TreeNode net = TrovaNodoRete();
            if (net == null) return;
            AssicuraNodoHaPlaceholderPerEspansione(net);
        }

        /// <summary>
        /// Se non ci sono figli navigabili reali inserisce un nodo tecnico vuoto (solo per mostrare [+]).
        /// </summary>
        void AssicuraNodoHaPlaceholderPerEspansione(TreeNode node)
        {
            // Adds one blank placeholder only when the node has no real children; any existing
            // placeholder or searching node is removed first, so a node never holds more than one
            // technical child.
            if (node == null) return;
            if (NodoHaFigliReali(node)) return;
            RimuoviPlaceholderRete(node);
            RimuoviNodoRicercaRete(node);
            var ph = new TreeNode("");
            ph.Name = ReteDummyNodeName;
            ph.ImageIndex = -1;
            ph.SelectedImageIndex = -1;
            node.Nodes.Add(ph);
        }
        static bool IsNodoPlaceholderRete(TreeNode node)
        {
            return node != null && string.Equals(node.Name, ReteDummyNodeName, StringComparison.Ordinal);
        }
        static bool IsNodoRicercaRete(TreeNode node)
        {
            return node != null && string.Equals(node.Name, ReteSearchingNodeName, StringComparison.Ordinal);
        }
        /// <summary>
        /// Technical nodes are skipped by selection, by grid filling and by NodoHaFigliReali.
        /// </summary>
        static bool IsNodoTecnicoRete(TreeNode node)
        {
            return IsNodoPlaceholderRete(node) || IsNodoRicercaRete(node);
        }
        static TreeNode TrovaNodoRicercaRete(TreeNode netNode)
        {
            if (netNode == null) return null;
            foreach (TreeNode c in netNode.Nodes) {
                if (IsNodoRicercaRete(c)) return c;
            }
            return null;
        }
        static void RimuoviNodoRicercaRete(TreeNode netNode)
        {
            if (netNode == null) return;
            // Removal walks backwards so removing at an index does not shift children not yet
            // checked.
            for (int i = netNode.Nodes.Count - 1; i >= 0; i--) {
                if (IsNodoRicercaRete(netNode.Nodes[i])) netNode.Nodes.RemoveAt(i);
            }
        }
        /// <summary>
        /// Swaps the placeholder for the visible searching node, adding it only if none is present.
        /// </summary>
        void MostraNodoRicercaRete(TreeNode netNode)
        {
            if (netNode == null) return;
            RimuoviPlaceholderRete(netNode);
            if (TrovaNodoRicercaRete(netNode) != null) return;
            var ricerca = new TreeNode("(ricerca computer in corso...)");
            ricerca.Name = ReteSearchingNodeName;
            ricerca.ImageIndex = -1;
            ricerca.SelectedImageIndex = -1;
            netNode.Nodes.Add(ricerca);
        }
        /// <summary>
        /// True as soon as one child is not a technical node; an empty node or one with only
        /// technical children gives false.
        /// </summary>
        static bool NodoHaFigliReali(TreeNode node)
        {
            if (node == null) return false;
            foreach (TreeNode c in node.Nodes) {
                if (!IsNodoTecnicoRete(c)) return true;
            }
            return false;
        }
        static void RimuoviPlaceholderRete(TreeNode node)
        {
            if (node == null) return;
            for (int i = node.Nodes.Count - 1; i >= 0; i--) {
                if (IsNodoPlaceholderRete(node.Nodes[i])) node.Nodes.RemoveAt(i);
            }
        }
        /// <summary>
        /// Selected nodes get a blue band from their left edge to the tree's right edge, clamped at
        /// zero width, with white text; other nodes use the default drawing. A node counts as
        /// selected either by its draw state or by being tree.SelectedNode.
        /// </summary>
        void Tree_DrawNode(object sender, DrawTreeNodeEventArgs e)
        {
            if (e.Node == null) return;
            bool selected = (e.State & TreeNodeStates.Selected) != 0 || e.Node == tree.SelectedNode;
            Rectangle full = new Rectangle(
                e.Bounds.X,
                e.Bounds.Y,
                Math.Max(0, tree.ClientSize.Width - e.Bounds.X),
                e.Bounds.Height);
            if (selected) {
                using (var brush = new SolidBrush(Color.FromArgb(0, 120, 215))) {
                    e.Graphics.FillRectangle(brush, full);
                }
                TextRenderer.DrawText(e.Graphics, e.Node.Text, tree.Font, e.Bounds, Color.White,
                    TextFormatFlags.NoPrefix | TextFormatFlags.VerticalCenter);
            } else {
                e.DrawDefault = true;
            }
        }

        /// <summary>
        /// Three cases: the network node loads computers and cancels the expansion only if loading
        /// returns false; a server-only UNC node such as \\srv\ (one segment) loads its shares; a
        /// share or deeper folder such as \\srv\dati\ (two or more) loads its subfolders and gives
        /// each child a placeholder. Local paths are left to buildnodes.
        /// </summary>
        void Tree_BeforeExpand(object sender, TreeViewCancelEventArgs e)
        {
            if (e.Node == null || skipBeforeExpand)
                return;
            UseWaitCursor = true;
            Cursor = Cursors.WaitCursor;
            Cursor.Current = Cursors.WaitCursor;
            try {
                if (string.Equals(e.Node.ImageKey, "net", StringComparison.OrdinalIgnoreCase)) {
                    if (!CaricaComputerSottoRete(e.Node))
                        e.Cancel = true;
                    return;
                }

                Folder folder = e.Node.Tag as Folder;
                string p = folder == null ? string.Empty : (folder.Path ?? string.Empty);
                if (!p.StartsWith(@"\\")) return;
                int segmenti = ContaSegmentiUnc(p);
                if (segmenti == 1) {
                    CaricaCondivisioniServer(e.Node, p);
                    return;
                }
                if (segmenti >= 2) {
                    RimuoviPlaceholderRete(e.Node);
                    EnsureChildFolders(e.Node);
                    foreach (TreeNode child in e.Node.Nodes)
                        AssicuraNodoHaPlaceholderPerEspansione(child);
                    return;
                }
            } finally {
                UseWaitCursor = false;
                Cursor = Cursors.Default;
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Espande un nodo senza far scattare BeforeExpand (evita ricorsione e nuova discovery rete).
        /// </summary>
        void ExpandSenzaDiscovery(TreeNode node)
        {
            // The previous value is restored rather than cleared, so a caller that already set
            // skipBeforeExpand keeps it set after the nested expansion.
            if (node == null) return;
            bool vecchio = skipBeforeExpand;
            skipBeforeExpand = true;
            try {
                node.Expand();
            } finally {
                skipBeforeExpand = vecchio;
            }
        }

        /// <summary>
        /// Inserisce subito eventuali server trovati tra le unita' di rete; poi discovery in background.
        /// </summary>
        bool CaricaComputerSottoRete(TreeNode netNode)
        {
            // Servers behind mapped network drives are added at once, without waiting. A finished
            // discovery with real children only removes the searching node; a running one shows it
            // if the node is empty. A finished discovery that left the node empty is marked not
            // done, and a new background search starts. Returns true for any non-null node.
            if (netNode == null) return false;
            RimuoviPlaceholderRete(netNode);

            List<string> dalleUnita = EnumeraComputerDaUnitaMappate();
            AggiungiNodiComputerSottoRete(netNode, dalleUnita);

            if (_reteDiscoveryFatta && NodoHaFigliReali(netNode)) {
                RimuoviNodoRicercaRete(netNode);
                return true;
            }
            if (_reteDiscoveryInCorso) {
                if (!NodoHaFigliReali(netNode))
                    MostraNodoRicercaRete(netNode);
                return true;
            }
            if (_reteDiscoveryFatta && !NodoHaFigliReali(netNode)) {
                _reteDiscoveryFatta = false;
            }
            if (!NodoHaFigliReali(netNode))
                MostraNodoRicercaRete(netNode);
            AvviaDiscoveryReteInBackground();
            return true;
        }

        /// <summary>
        /// Names already present as children are skipped; each new computer gets the path \\name\
        /// and a placeholder, so expanding it loads its shares.
        /// </summary>
        void AggiungiNodiComputerSottoRete(TreeNode netNode, IEnumerable<string> computers)
        {
            if (netNode == null || computers == null) return;
            foreach (var name in computers) {
                if (string.IsNullOrEmpty(name)) continue;
                if (TrovaNodoFiglio(netNode, name) != null) continue;
                string unc = @"\\" + name + @"\";
                var child = Folder.Add(name, unc, "fld");
                netNode.Nodes.Add(child);
                AssicuraNodoHaPlaceholderPerEspansione(child);
            }
        }

        /// <summary>
        /// NetServerEnum puo' congelare l'UI: la ricerca gira in un thread e il risultato torna con BeginInvoke.
        /// </summary>
        void AvviaDiscoveryReteInBackground()
        {
            // The generation number is taken before the thread starts. The thread gathers
            // mapped-drive servers and NetServerEnum results without duplicates, ignores any error
            // and hands the list to the UI thread with BeginInvoke, skipped if the form is
            // disposed or has no handle. The thread is a background thread, so it does not keep
            // the process alive.
            if (_reteDiscoveryInCorso) return;
            _reteDiscoveryInCorso = true;
            int gen = ++_reteDiscoveryGen;
            new Thread(() => {
                List<string> trovati = new List<string>();
                try {
                    foreach (var s in EnumeraComputerDaUnitaMappate())
                        AggiungiComputerUnico(trovati, s);
                    foreach (var s in EnumeraComputerNetServerEnumConTimeout(ReteDiscoveryTimeoutMs))
                        AggiungiComputerUnico(trovati, s);
                } catch { }
                try {
                    if (IsDisposed || !IsHandleCreated) return;
                    BeginInvoke((Action)(() => ApplicaRisultatoDiscoveryRete(trovati, gen)));
                } catch { }
            }) { IsBackground = true, Name = "ReteDiscovery" }.Start();
        }

        /// <summary>
        /// Runs on the UI thread. Stale or post-dispose results are dropped; otherwise the flags
        /// are updated and the sorted computers are added. If the network node then has real
        /// children it is expanded without a new discovery; if not, CartellaSeRete is tried, and
        /// failing that the node is collapsed with its placeholder and, unless disableEvents is
        /// set, the user is told how to type a server path.
        /// </summary>
        void ApplicaRisultatoDiscoveryRete(List<string> computers, int gen)
        {
            if (IsDisposed || gen != _reteDiscoveryGen) return;
            _reteDiscoveryInCorso = false;
            _reteDiscoveryFatta = true;

            TreeNode net = TrovaNodoRete();
            if (net == null) return;
            RimuoviNodoRicercaRete(net);
            RimuoviPlaceholderRete(net);
            if (computers != null && computers.Count > 0) {
                computers.Sort(StringComparer.OrdinalIgnoreCase);
                AggiungiNodiComputerSottoRete(net, computers);
            }
            if (NodoHaFigliReali(net)) {
                if (!net.IsExpanded)
                    ExpandSenzaDiscovery(net);
                return;
            }
            if (ProvaPosizionaCartellaSeRete())
                return;
            AssicuraNodoHaPlaceholderPerEspansione(net);
            if (net.IsExpanded)
                net.Collapse();
            if (!disableEvents) {
                MessageBox.Show(
                    "Nessun computer trovato in rete entro pochi secondi.\r\n"
                    + "Digita nella barra percorso: \\\\nomeserver  oppure  \\\\nomeserver\\condivisione\r\n"
                    + "poi potrai sfogliare quel server sotto Rete.",
                    this.Text, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        /// <summary>
        /// Se impostata, posiziona l'albero su <see cref="CartellaSeRete"/>.
        /// </summary>
        bool ProvaPosizionaCartellaSeRete()
        {
            // Uses CartellaSeRete without quotes and spaces, trying it once with a trailing
            // backslash; a blank, missing or failing path returns false.
            string p = (CartellaSeRete ?? string.Empty).Trim().Trim('"');
            if (p.Length == 0) return false;
            try {
                if (!Directory.Exists(p) && Directory.Exists(p + "\\")) p = p + "\\";
                if (!Directory.Exists(p)) return false;
                return PosizionaAlberoSuPercorso(p);
            } catch {
                return false;
            }
        }

        /// <summary>
        /// The host is the first segment of the UNC: \\srv\dati\ trims to srv\dati and is cut to
        /// srv. Share names ending in $, the hidden shares, and names already present are skipped;
        /// each added share gets the path \\srv\share\ and a placeholder. A server with no listed
        /// shares keeps a placeholder.
        /// </summary>
        void CaricaCondivisioniServer(TreeNode serverNode, string serverUnc)
        {
            if (serverNode == null) return;
            RimuoviPlaceholderRete(serverNode);
            string onlyHost = serverUnc.Trim(new char[] { '\\' });
            int i = onlyHost.IndexOf('\\');
            if (i >= 0)
                onlyHost = onlyHost.Substring(0, i);

            List<string> shares = EnumeraCondivisioni(@"\\" + onlyHost);
            shares.Sort(StringComparer.OrdinalIgnoreCase);
            foreach (var share in shares) {
                if (string.IsNullOrEmpty(share) || share.EndsWith("$", StringComparison.Ordinal))
                    continue;
                if (TrovaNodoFiglio(serverNode, share) != null) continue;
                string unc = @"\\" + onlyHost + @"\" + share + @"\";
                var child = Folder.Add(share, unc, "fld");
                serverNode.Nodes.Add(child);
                AssicuraNodoHaPlaceholderPerEspansione(child);
            }
            if (!NodoHaFigliReali(serverNode))
                AssicuraNodoHaPlaceholderPerEspansione(serverNode);
        }

        /// <summary>
        /// Counts the non-empty segments of a UNC path: \\srv\ gives 1, \\srv\dati\x gives 3, and a
        /// non-UNC or empty string gives 0.
        /// </summary>
        static int ContaSegmentiUnc(string unc)
        {
            if (string.IsNullOrEmpty(unc) || !unc.StartsWith(@"\\")) return 0;
            string[] parti = unc.Trim(new char[] { '\\' }).Split(new char[] { '\\' }, StringSplitOptions.RemoveEmptyEntries);
            return parti.Length;
        }

        /// <summary>
        /// Reduces a UNC string to its host and adds it if absent, ignoring case: \\srv\dati
        /// becomes srv, and SRV is then a duplicate.
        /// </summary>
        static void AggiungiComputerUnico(List<string> list, string name)
        {
            if (string.IsNullOrEmpty(name)) return;
            name = name.Trim().Trim(new char[] { '\\' });
            int i = name.IndexOf('\\');
            if (i >= 0) name = name.Substring(0, i);
            if (name.Length == 0) return;
            if (!list.Contains(name, StringComparer.OrdinalIgnoreCase))
                list.Add(name);
        }

        /// <summary>
        /// The Netapi32 functions allocate the result buffer themselves; callers free it with
        /// NetApiBufferFree in a finally block.
        /// </summary>
        [DllImport("Netapi32.dll", CharSet = CharSet.Unicode)]
        static extern int NetServerEnum(string serverName, int level, ref IntPtr bufPtr, int prefMaxLen, ref int entriesRead, ref int totalEntries, int serverType, string domain, ref int resumeHandle);

        [DllImport("Netapi32.dll", CharSet = CharSet.Unicode)]
        static extern int NetShareEnum(string serverName, int level, ref IntPtr bufPtr, int prefMaxLen, ref int entriesRead, ref int totalEntries, ref int resumeHandle);

        [DllImport("Netapi32.dll")]
        static extern int NetApiBufferFree(IntPtr buffer);

        /// <summary>
        /// Gives the remote UNC name behind a local drive name such as Z:.
        /// </summary>
        [System.Runtime.InteropServices.DllImport("mpr.dll", CharSet = System.Runtime.InteropServices.CharSet.Unicode)]
        static extern int WNetGetConnection(string localName, System.Text.StringBuilder remoteName, ref int length);

        /// <summary>
        /// NetServerEnum puo' bloccarsi a lungo: si esegue in un thread con timeout.
        /// </summary>
        static List<string> EnumeraComputerNetServerEnumConTimeout(int timeoutMs)
        {
            // The enumeration runs on its own background thread and is awaited up to the timeout.
            // On timeout the thread is left running and an empty list is returned; an exception
            // inside it also gives an empty list.
            List<string> result = new List<string>();
            Exception errore = null;
            Thread t = new Thread(() => {
                try { result = EnumeraComputerNetServerEnum(); }
                catch (Exception ex) { errore = ex; }
            }) { IsBackground = true, Name = "NetServerEnum" };
            t.Start();
            if (!t.Join(timeoutMs))
                return new List<string>();
            if (errore != null)
                return new List<string>();
            return result ?? new List<string>();
        }

        /// <summary>
        /// Prima passata economica: unita' di rete gia' mappate (WNetGetConnection).
        /// Molto piu' rapido e meno invasivo di NetServerEnum e discovery sulla LAN.
        /// </summary>
        static List<string> EnumeraComputerDaUnitaMappate()
        {
            // Only network drives are asked: WNetGetConnection returns, for example, \\srv\dati
            // for Z:, which AggiungiComputerUnico reduces to srv. The buffer holds 512 characters,
            // and a drive whose call fails or throws is skipped.
            List<string> list = new List<string>();
            try {
                foreach (System.IO.DriveInfo di in System.IO.DriveInfo.GetDrives()) {
                    if (di.DriveType != System.IO.DriveType.Network) continue;
                    try {
                        System.Text.StringBuilder sb = new System.Text.StringBuilder(512);
                        int len = sb.Capacity;
                        if (WNetGetConnection(di.Name.TrimEnd('\\'), sb, ref len) == NERR_Success)
                            AggiungiComputerUnico(list, sb.ToString());
                    } catch { }
                }
            } catch { }
            return list;
        }

        /// <summary>
        /// Elenca i computer visibili in rete tramite NetServerEnum (SERVER_INFO_100).
        /// </summary>
        static List<string> EnumeraComputerNetServerEnum()
        {
            List<string> list = new List<string>();
            IntPtr bufPtr = IntPtr.Zero;
            int count = 0;
            int total = 0;
            int resume = 0;
            try {
                // A single call with a null server and domain lists the computers seen by the
                // local machine. The resume handle is not used again, so with more data the list
                // holds only the entries in this first buffer.
                int rc = NetServerEnum(null, 100, ref bufPtr, MAX_PREFERRED_LENGTH, ref count, ref total,
                    SV_TYPE_ALL, null, ref resume);
                if (rc == NERR_Success || rc == ERROR_MORE_DATA) {
                    if (bufPtr != IntPtr.Zero && count > 0) {
                        // Entries lie one after another in the buffer, so entry i starts i times
                        // the struct size past its start.
                        int elemSize = Marshal.SizeOf(typeof(SERVER_INFO_100));
                        for (int i = 0; i < count; i++) {
                            SERVER_INFO_100 info = (SERVER_INFO_100)Marshal.PtrToStructure(
                                IntPtr.Add(bufPtr, i * elemSize), typeof(SERVER_INFO_100));
                            AggiungiComputerUnico(list, Marshal.PtrToStringUni(info.sv100_name));
                        }
                    }
                }
            } catch {
            } finally {
                if (bufPtr != IntPtr.Zero)
                    NetApiBufferFree(bufPtr);
            }
            return list;
        }

        /// <summary>
        /// Condivisioni di un server come in Rete → computer (NetShareEnum livello 1).
        /// </summary>
        static List<string> EnumeraCondivisioni(string serverUnc)
        {
            List<string> list = new List<string>();
            if (string.IsNullOrEmpty(serverUnc)) return list;
            IntPtr bufPtr = IntPtr.Zero;
            int count = 0;
            int total = 0;
            int resume = 0;
            try {
                int rc = NetShareEnum(serverUnc, 1, ref bufPtr, MAX_PREFERRED_LENGTH, ref count, ref total, ref resume);
                if (rc == NERR_Success || rc == ERROR_MORE_DATA) {
                    if (bufPtr != IntPtr.Zero && count > 0) {
                        int elemSize = Marshal.SizeOf(typeof(SHARE_INFO_1));
                        for (int i = 0; i < count; i++) {
                            SHARE_INFO_1 info = (SHARE_INFO_1)Marshal.PtrToStructure(
                                IntPtr.Add(bufPtr, i * elemSize), typeof(SHARE_INFO_1));
                            string nome = Marshal.PtrToStringUni(info.shi1_netname);
                            // The mask drops the top four flag bits, including the special and
                            // temporary flags, and only type 0, disk shares, is kept; printer,
                            // device and IPC shares are dropped. Hidden disk shares whose names
                            // end in $ still pass here, and callers filter them by name.
                            if ((info.shi1_type & 0x0FFFFFFF) != 0) continue;
                            if (string.IsNullOrEmpty(nome) || list.Contains(nome, StringComparer.OrdinalIgnoreCase))
                                continue;
                            list.Add(nome);
                        }
                    }
                }
            } catch {
            } finally {
                if (bufPtr != IntPtr.Zero)
                    NetApiBufferFree(bufPtr);
            }
            return list;
        }

        /// <summary>
        /// Espande l'albero fino al percorso indicato (locale o UNC \\host\share\…), aggiorna
        /// cartella corrente, barra percorso e griglia.
        /// </summary>
        bool PosizionaAlberoSuPercorso(string targetPath)
        {
            // Local paths are normalised and matched to the drive node whose root equals the
            // target's root. For C:\Fatture\Ricevute the root is C:\ and the segments are Fatture
            // and Ricevute; each is found among the loaded children or added when the folder
            // exists. UNC paths go to PosizionaAlberoSuPercorsoRete.
            if (ROOT == null || string.IsNullOrEmpty(targetPath)) return false;
            string wanted = targetPath.Trim().Trim(new char[] { '"' });
            if (wanted.StartsWith(@"\\")) return PosizionaAlberoSuPercorsoRete(wanted);

            string fullTarget;
            try {
                fullTarget = Path.GetFullPath(wanted).TrimEnd(new char[] { '\\' });
                // Trimming turns C:\ into C:, which would mean the drive's current folder, so the
                // backslash is put back.
                if (fullTarget.Length == 2 && fullTarget[1] == ':') fullTarget += "\\";
            } catch { return false; }
            if (!Directory.Exists(fullTarget)) return false;
            string root = Path.GetPathRoot(fullTarget);
            if (string.IsNullOrEmpty(root)) return false;

            TreeNode parent = null;
            foreach (TreeNode n in ROOT.Nodes) {
                if ((n.ImageKey ?? string.Empty).StartsWith("dsk", StringComparison.OrdinalIgnoreCase)) {
                    Folder f = n.Tag as Folder;
                    if (f != null && !string.IsNullOrEmpty(f.Path)) {
                        try {
                            string r = Path.GetPathRoot(Path.GetFullPath(f.Path));
                            if (string.Equals(r, root, StringComparison.OrdinalIgnoreCase)) {
                                parent = n;
                                break;
                            }
                        } catch { }
                    }
                }
            }
            if (parent == null) return false;

            string rel = string.Empty;
            string target = Path.GetFullPath(fullTarget);
            string rootFull = Path.GetFullPath(root);
            if (target.Length > rootFull.Length)
                rel = target.Substring(rootFull.Length).Trim('\\');
            string[] parti = string.IsNullOrEmpty(rel) ? new string[0] : rel.Split(new char[] { '\\' }, StringSplitOptions.RemoveEmptyEntries);

            TreeNode cur = parent;
            // Handlers are off and drawing is suspended while nodes are added and expanded; the
            // finally block restores both even when a missing segment returns false.
            disableEvents = true;
            tree.BeginUpdate();
            try {
                ROOT.Expand();
                EnsureChildFolders(cur);
                cur.Expand();
                string curPath = Path.GetFullPath(((Folder)parent.Tag).Path);
                foreach (string nome in parti) {
                    curPath = Path.GetFullPath(Path.Combine(curPath.TrimEnd('\\'), nome));
                    EnsureChildFolders(cur);
                    TreeNode child = TrovaNodoFiglioPerPercorso(cur, curPath);
                    if (child == null) {
                        string unc = curPath.EndsWith("\\") ? curPath : curPath + "\\";
                        if (!Directory.Exists(curPath)) return false;
                        child = Folder.Add(nome, unc, "fld");
                        cur.Nodes.Add(child);
                    }
                    cur = child;
                    EnsureChildFolders(cur);
                    cur.Expand();
                }
                CurrentNode = cur;
                Folder lf = cur.Tag as Folder;
                if (lf != null) tFolder.Text = lf.Path;
            } finally {
                tree.EndUpdate();
                disableEvents = false;
            }
            // Clearing the selection first makes assigning the same node a real change, so
            // BeforeSelect and AfterSelect run now that disableEvents is false; the grid is then
            // filled for the final node.
            tree.SelectedNode = null;
            tree.SelectedNode = CurrentNode;
            if (tree.SelectedNode != null) {
                tree.SelectedNode.EnsureVisible();
                if (CurrentNode != null && CurrentNode.Tag is Folder) fillGrid();
                return true;
            }
            return false;
        }

        /// <summary>
        /// UNC completo: <c>\\SERVER\share</c> o <c>\\SERVER\share\sottocartella</c>.
        /// </summary>
        bool PosizionaAlberoSuPercorsoRete(string uncPath)
        {
            // Takes \\server\share with optional subfolders; a path with only a server goes to
            // PosizionaAlberoSuServerRete, and a missing directory returns false.
            if (ROOT == null || string.IsNullOrEmpty(uncPath) || !uncPath.StartsWith(@"\\")) return false;

            string targetTrim = uncPath.Trim().TrimEnd(new char[] { '\\' });
            // Runs at most once: doubled backslashes after the leading pair are collapsed, so
            // \\srv\\dati\x becomes \\srv\dati\x.
            while (targetTrim.Contains(@"\\") && targetTrim.IndexOf(@"\\", 2) >= 0) {
                string prefisso = targetTrim.Substring(0, 2);
                string resto = targetTrim.Substring(2).Replace(@"\\", @"\");
                targetTrim = prefisso + resto;
                break;
            }

            string[] segmenti = targetTrim.TrimStart('\\').Split(new char[] { '\\' }, StringSplitOptions.RemoveEmptyEntries);
            if (segmenti.Length < 1) return false;
            string server = segmenti[0];

            if (segmenti.Length == 1)
                return PosizionaAlberoSuServerRete(server);

            if (!Directory.Exists(targetTrim) && !Directory.Exists(targetTrim + "\\")) return false;
            if (Directory.Exists(targetTrim + "\\") && !Directory.Exists(targetTrim))
                targetTrim = targetTrim + "\\";

            string share = segmenti[1];
            string shareUncRoot = @"\\" + server + @"\" + share;

            TreeNode net = TrovaNodoRete();
            if (net == null) return false;

            TreeNode shareNode = null;
            disableEvents = true;
            skipBeforeExpand = true;
            tree.BeginUpdate();
            // The root and network node are expanded without discovery and stripped of
            // placeholders; the server node is found or added, its shares are loaded, and the
            // share node is found or created even when NetShareEnum did not list it.
            try {
                ExpandSenzaDiscovery(ROOT);
                RimuoviPlaceholderRete(net);
                ExpandSenzaDiscovery(net);
                RimuoviPlaceholderRete(net);

                TreeNode serverNode = AssicuraNodoServerSottoRete(net, server);
                RimuoviPlaceholderRete(serverNode);
                CaricaCondivisioniServer(serverNode, @"\\" + server + @"\");
                ExpandSenzaDiscovery(serverNode);

                TreeNode child = TrovaNodoFiglio(serverNode, share);
                if (child == null) {
                    string unc = shareUncRoot.EndsWith("\\") ? shareUncRoot : shareUncRoot + "\\";
                    child = Folder.Add(share, unc, "fld");
                    serverNode.Nodes.Add(child);
                    AssicuraNodoHaPlaceholderPerEspansione(child);
                }
                shareNode = child;
                EnsureChildFolders(shareNode);
                ExpandSenzaDiscovery(shareNode);

                // Each further segment is looked up under the current node; for segments srv, dati
                // and fatture the missing child is checked as \\srv\dati\fatture and added only if
                // it exists, otherwise false is returned.
                for (int i = 2; i < segmenti.Length; i++) {
                    string nome = segmenti[i];
                    string wanted = shareUncRoot;
                    for (int k = 2; k <= i; k++) wanted = wanted + "\\" + segmenti[k];
                    EnsureChildFolders(shareNode);
                    TreeNode figlio = TrovaNodoFiglio(shareNode, nome);
                    if (figlio == null) {
                        string checkSub = wanted;
                        if (!Directory.Exists(checkSub) && Directory.Exists(checkSub + "\\")) checkSub += "\\";
                        if (!Directory.Exists(checkSub)) return false;
                        string subUnc = checkSub.EndsWith("\\") ? checkSub : checkSub + "\\";
                        figlio = Folder.Add(nome, subUnc, "fld");
                        shareNode.Nodes.Add(figlio);
                        AssicuraNodoHaPlaceholderPerEspansione(figlio);
                    }
                    shareNode = figlio;
                    EnsureChildFolders(shareNode);
                    ExpandSenzaDiscovery(shareNode);
                }

                CurrentNode = shareNode;
                Folder lf = shareNode.Tag as Folder;
                // A node whose path is empty or not UNC is given the requested path, with a
                // trailing backslash, before it is shown in the path bar.
                if (lf != null) {
                    if (string.IsNullOrEmpty(lf.Path) || !lf.Path.StartsWith(@"\\"))
                        lf.Path = targetTrim.EndsWith("\\") ? targetTrim : targetTrim + "\\";
                    tFolder.Text = lf.Path;
                }
            } finally {
                tree.EndUpdate();
                skipBeforeExpand = false;
                disableEvents = false;
            }
            tree.SelectedNode = null;
            tree.SelectedNode = CurrentNode;
            if (tree.SelectedNode != null) {
                tree.SelectedNode.EnsureVisible();
                if (CurrentNode != null && CurrentNode.Tag is Folder) fillGrid();
                return true;
            }
            return false;
        }

        /// <summary>
        /// Solo \\server\: crea o seleziona il nodo del server sotto Rete e ne carica le condivisioni.
        /// </summary>
        bool PosizionaAlberoSuServerRete(string server)
        {
            // Ensures a node for \\server\ under the network node and loads its shares. If the
            // normal load adds no real children, shares are listed again with only IPC$ excluded,
            // so hidden shares ending in $ are offered too. The node's path is normalised to
            // \\server\ and it is selected and filled like the other positioning methods.
            if (string.IsNullOrEmpty(server)) return false;
            TreeNode net = TrovaNodoRete();
            if (net == null) return false;

            TreeNode serverOut = null;
            disableEvents = true;
            skipBeforeExpand = true;
            tree.BeginUpdate();
            try {
                ExpandSenzaDiscovery(ROOT);
                RimuoviPlaceholderRete(net);
                ExpandSenzaDiscovery(net);
                RimuoviPlaceholderRete(net);
                serverOut = AssicuraNodoServerSottoRete(net, server);
                CaricaCondivisioniServer(serverOut, @"\\" + server + @"\");
                if (!NodoHaFigliReali(serverOut)) {
                    RimuoviPlaceholderRete(serverOut);
                    foreach (string share in EnumeraCondivisioni(@"\\" + server)) {
                        if (string.IsNullOrEmpty(share) || string.Equals(share, "IPC$", StringComparison.OrdinalIgnoreCase))
                            continue;
                        if (TrovaNodoFiglio(serverOut, share) != null) continue;
                        string unc = @"\\" + server + @"\" + share + @"\";
                        TreeNode ch = Folder.Add(share, unc, "fld");
                        serverOut.Nodes.Add(ch);
                        AssicuraNodoHaPlaceholderPerEspansione(ch);
                    }
                }
                CurrentNode = serverOut;
                var fl = serverOut.Tag as Folder;
                if (fl != null) {
                    fl.Path = @"\\" + server + @"\";
                    tFolder.Text = fl.Path;
                }
            } finally {
                tree.EndUpdate();
                skipBeforeExpand = false;
                disableEvents = false;
            }
            if (serverOut == null) return false;
            tree.SelectedNode = null;
            tree.SelectedNode = serverOut;
            serverOut.EnsureVisible();
            if (NodoHaFigliReali(serverOut)) ExpandSenzaDiscovery(serverOut);
            fillGrid();
            return true;
        }

        /// <summary>
        /// Returns the existing child for the server or adds one with path \\server\; either way it
        /// is given a placeholder if it has no real children.
        /// </summary>
        TreeNode AssicuraNodoServerSottoRete(TreeNode netNode, string server)
        {
            TreeNode serverNode = TrovaNodoFiglio(netNode, server);
            if (serverNode == null) {
                serverNode = Folder.Add(server, @"\\" + server + @"\", "fld");
                netNode.Nodes.Add(serverNode);
            }

            AssicuraNodoHaPlaceholderPerEspansione(serverNode);
            return serverNode;
        }

        /// <summary>
        /// Adds only missing subfolders, in case-insensitive order, each with a trailing backslash;
        /// an unreadable folder leaves the node unchanged.
        /// </summary>
        void EnsureChildFolders(TreeNode node)
        {
            if (node == null) return;
            Folder f = node.Tag as Folder;
            if (f == null || string.IsNullOrEmpty(f.Path)) return;
            string[] sub = new string[0];
            try { sub = Directory.GetDirectories(f.Path); } catch { return; }
            if (sub == null || sub.Length == 0) return;
            Array.Sort(sub, StringComparer.OrdinalIgnoreCase);
            foreach (var d in sub) {
                var nome = Path.GetFileName(d);
                if (string.IsNullOrEmpty(nome)) continue;
                if (TrovaNodoFiglio(node, nome) != null) continue;
                string unc = d.EndsWith("\\") ? d : d + "\\";
                node.Nodes.Add(Folder.Add(nome, unc, "fld"));
            }
        }

        /// <summary>
        /// A child matches by its text or by the last segment of its folder path, ignoring case;
        /// the first match wins.
        /// </summary>
        static TreeNode TrovaNodoFiglio(TreeNode parent, string nomeCartella)
        {
            if (parent == null || string.IsNullOrEmpty(nomeCartella)) return null;
            foreach (TreeNode ch in parent.Nodes) {
                if (string.Equals(ch.Text, nomeCartella, StringComparison.OrdinalIgnoreCase))
                    return ch;
                Folder folder = ch.Tag as Folder;
                if (folder != null && !string.IsNullOrEmpty(folder.Path) &&
                    string.Equals(System.IO.Path.GetFileName(folder.Path.TrimEnd('\\', '/')), nomeCartella,
                        StringComparison.OrdinalIgnoreCase))
                    return ch;
            }
            return null;
        }

        /// <summary>
        /// Compares normalised full paths, keeping drive roots as C:\ and tolerating a trailing
        /// backslash on either side; if no path matches, it falls back to matching the last segment
        /// by name.
        /// </summary>
        static TreeNode TrovaNodoFiglioPerPercorso(TreeNode parent, string fullPathWanted)
        {
            if (parent == null || string.IsNullOrEmpty(fullPathWanted)) return null;
            string wanted;
            try {
                wanted = Path.GetFullPath(fullPathWanted).TrimEnd(new char[] { '\\' });
                if (wanted.Length == 2 && wanted[1] == ':') wanted += "\\";
            } catch { return null; }
            foreach (TreeNode ch in parent.Nodes) {
                Folder f = ch.Tag as Folder;
                if (f != null && !string.IsNullOrEmpty(f.Path)) {
                    try {
                        string p = Path.GetFullPath(f.Path).TrimEnd(new char[] { '\\' });
                        if (p.Length == 2 && p[1] == ':') p += "\\";
                        if (string.Equals(p, wanted.TrimEnd(new char[] { '\\' }), StringComparison.OrdinalIgnoreCase) ||
                            string.Equals(p + "\\", wanted, StringComparison.OrdinalIgnoreCase) ||
                            string.Equals(p, wanted, StringComparison.OrdinalIgnoreCase))
                            return ch;
                    } catch { }
                }
            }
            string nome = Path.GetFileName(wanted.TrimEnd(new char[] { '\\' }));
            return TrovaNodoFiglio(parent, nome);
        }

        /// <summary>
        /// Hides the parent-folder and full-path columns and fixes the visible widths; it runs
        /// after every binding and on DataBindingComplete, so columns generated late are styled
        /// too. Any error leaves the columns as they are.
        /// </summary>
        void ApplicaLarghezzaColonne()
        {
            if (grd.Columns == null || grd.Columns.Count == 0) return;
            try {
                if (grd.Columns.Contains("fi_father"))
                    grd.Columns["fi_father"].Visible = false;
                if (grd.Columns.Contains("fi_fullpath"))
                    grd.Columns["fi_fullpath"].Visible = false;
                if (grd.Columns.Contains("fi_image")) {
                    grd.Columns["fi_image"].HeaderText = "";
                    grd.Columns["fi_image"].AutoSizeMode = DataGridViewAutoSizeColumnMode.None;
                    grd.Columns["fi_image"].Width = 22;
                    grd.Columns["fi_image"].MinimumWidth = 22;
                }
                if (grd.Columns.Contains("fi_nome")) {
                    grd.Columns["fi_nome"].HeaderText = "Nome";
                    grd.Columns["fi_nome"].AutoSizeMode = DataGridViewAutoSizeColumnMode.None;
                    grd.Columns["fi_nome"].MinimumWidth = 220;
                    grd.Columns["fi_nome"].Width = 360;
                }
                if (grd.Columns.Contains("fi_edit")) {
                    grd.Columns["fi_edit"].HeaderText = "Ultima modifica";
                    grd.Columns["fi_edit"].AutoSizeMode = DataGridViewAutoSizeColumnMode.None;
                    grd.Columns["fi_edit"].Width = 120;
                }
                if (grd.Columns.Contains("fi_type")) {
                    grd.Columns["fi_type"].HeaderText = "Tipo";
                    grd.Columns["fi_type"].AutoSizeMode = DataGridViewAutoSizeColumnMode.None;
                    grd.Columns["fi_type"].Width = 70;
                }
                if (grd.Columns.Contains("fi_size")) {
                    grd.Columns["fi_size"].HeaderText = "Dimensione";
                    grd.Columns["fi_size"].AutoSizeMode = DataGridViewAutoSizeColumnMode.None;
                    grd.Columns["fi_size"].Width = 85;
                    grd.Columns["fi_size"].DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight;
                }
            } catch { }
        }

        string getFolderPathByTag(Object tag)
        {
            return (tag as Folder).Path;
        }

        void addDrives(TreeNode root)
        {
            // The system drive is marked with "dskwin", which ShowFiles uses as its default
            // selection; where there is no system directory (Mono) it is the root "/".
            string os = Path.GetPathRoot(Environment.SystemDirectory.Length > 0 ? Environment.SystemDirectory : "/");
            DriveInfo[] drives = DriveInfo.GetDrives();
            foreach (DriveInfo item in drives)
            {
                // Network drives are left out here; their servers appear under the network node
                // instead.
                if (item.DriveType != DriveType.Network)
                {
                    string imageKey = getImageKey(item.DriveType);
                    if (item.Name == os) imageKey = "dskwin";
                    TreeNode f = null;
                    // Reading VolumeLabel throws for a drive that is not ready, such as an empty
                    // optical drive, and that drive is then not added. D:\ labelled Dati gives the
                    // text Dati (D:).
                    try { f = Folder.Add(item.VolumeLabel + " (" + item.Name.LeftStr(2) + ")", item.Name, imageKey); }
                    catch (Exception) { }
                    if (f != null) root.Nodes.Add(f);
                }
            }
        }
        /// <summary>
        /// Removable drives get dskusb, fixed and unknown types get dsk, and network and CD drives
        /// get their own keys.
        /// </summary>
        string getImageKey(DriveType drivetype)
        {
            switch (drivetype)
            {
                case System.IO.DriveType.Removable:
                    //pendriver, macchinette foto, videocamere
                    return "dskusb";
                case System.IO.DriveType.Fixed:
                    return "dsk";
                case System.IO.DriveType.Network:
                    return "dsknet";
                case System.IO.DriveType.CDRom:
                    return "dskcd";
                default:
                    return "dsk";
            }
        }
        /// <summary>
        /// Makes the grid read-only with single full-row selection, flat white styling and grey
        /// column headers, then binds an empty list so the columns exist before any folder is
        /// shown.
        /// </summary>
        void setGrid()
        {
            grd.RowHeadersVisible = false;
            grd.AllowDrop = false;
            grd.AllowUserToAddRows = false;
            grd.AllowUserToDeleteRows = false;
            grd.AllowUserToResizeRows = false;
            grd.AllowUserToOrderColumns = true;
            grd.AllowUserToResizeColumns = true;
            grd.AutoGenerateColumns = true;
            grd.MultiSelect = false;
            grd.EditMode = DataGridViewEditMode.EditProgrammatically;
            grd.BorderStyle = BorderStyle.None;
            grd.CellBorderStyle = DataGridViewCellBorderStyle.None;
            grd.ScrollBars = ScrollBars.Both;
            grd.BackgroundColor = Color.White;
            grd.GridColor = Color.White;
            grd.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            grd.RowTemplate.DefaultCellStyle.SelectionBackColor = Color.FromArgb(204, 232, 255);
            grd.RowTemplate.DefaultCellStyle.SelectionForeColor = Color.Black;
            
            grd.BorderStyle = BorderStyle.None;
            grd.CellBorderStyle = DataGridViewCellBorderStyle.None;
            grd.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None;

            DataGridViewCellStyle style = new DataGridViewCellStyle();
				style.Alignment = DataGridViewContentAlignment.MiddleLeft;
				style.BackColor = Color.FromArgb(224, 224, 224);
				style.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
				style.ForeColor = SystemColors.WindowText;
				style.SelectionBackColor = SystemColors.Highlight;
				style.SelectionForeColor = SystemColors.HighlightText;
				style.WrapMode = DataGridViewTriState.True;
				grd.ColumnHeadersDefaultCellStyle = style;
				grd.ColumnHeadersHeight = 18;
				grd.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
				grd.Dock = DockStyle.Fill;
				grd.EnableHeadersVisualStyles = false;
				grd.GridColor = Color.White;

            // The icon column is made here as an image column (the one generated for an Image
            // property may be text); the others are made by the binding, which may come later
            // (Mono binds when the grid is shown), so the widths are applied when it completes.
            grd.Columns.Add(new DataGridViewImageColumn { Name = "fi_image", DataPropertyName = "fi_image" });
            grd.DataBindingComplete += new DataGridViewBindingCompleteEventHandler(delegate (object o, DataGridViewBindingCompleteEventArgs e) { ApplicaLarghezzaColonne(); });
            grd.DataSource = getFoldersAndFiles(false).ToDataTable();
            ApplicaLarghezzaColonne();
        }
        /// <summary>
        /// Rebinds the grid to the contents of CurrentNode's folder; a null or technical node, or
        /// one without a folder path, gives an empty grid.
        /// </summary>
        void fillGrid()
        {
            grd.DataSource = (getFoldersAndFiles(true, CurrentNode)).ToDataTable();
            ApplicaLarghezzaColonne();
        }

        /// <summary>
        /// With extractData false the list is always empty, which is the initial binding made by
        /// setGrid.
        /// </summary>
        List<FolderItem> getFoldersAndFiles(bool extractData, TreeNode node = null)
        {
            #region vuoto
            if (!extractData)
            {
                return new List<FolderItem>();
            }
            #endregion

            #region node
            if (node == null || IsNodoTecnicoRete(node))
                return new List<FolderItem>();

            Folder folder = node.Tag as Folder;
            if (folder == null || string.IsNullOrEmpty(folder.Path)) {
                return new List<FolderItem>();
            }
            List<FolderItem> source = new List<FolderItem>();
            addDirectories(source, folder.Path);
            addFiles(source, folder.Path);
            return source;
            #endregion
        }

        /// <summary>
        /// A server-only path \\srv\ lists its shares, except those ending in $, as folder rows
        /// with paths like \\srv\dati. Any other accessible path lists its subfolders in ordinal
        /// order; a folder whose date cannot be read keeps the Folder's default date.
        /// </summary>
        void addDirectories(List<FolderItem> source, string path)
        {
            if (string.IsNullOrEmpty(path)) return;
            string[] directories;

            if (path.StartsWith(@"\\") && ContaSegmentiUnc(path) == 1) {
                string server = path.Trim(new char[] { '\\' });
                int k = server.IndexOf('\\');
                if (k >= 0) server = server.Substring(0, k);
                List<string> shares = EnumeraCondivisioni(@"\\" + server);
                shares.Sort(StringComparer.OrdinalIgnoreCase);
                foreach (string share in shares) {
                    if (string.IsNullOrEmpty(share) || share.EndsWith("$", StringComparison.Ordinal)) continue;
                    string pathChild = @"\\" + server + @"\" + share;
                    Folder childF = new Folder() { Text = share, Path = pathChild, Tipo = FolderFileType.Cartella };
                    FolderItem child = new FolderItem()
                    {
                        fi_edit = "",
                        fi_father = childF,
                        fi_fullpath = pathChild,
                        fi_nome = share,
                        fi_size = "",
                        fi_type = FolderFileType.Cartella
                    };
                    child.setItem(FolderFileType.Cartella, pathChild);
                    source.Add(child);
                }
                return;
            }

            if (!Folder.Accessibile(path)) return;

            directories = Directory.GetDirectories(path);
            if (directories == null || directories.Length == 0) return;
            List<String> dati = directories.ToList();
            dati.Sort();
            foreach (string directory in dati)
            {
                Folder subfolder = new Folder();
                try {
                    DirectoryInfo dir = new DirectoryInfo(directory);
                    subfolder.Ultima_Modifica = Folder.getLastEdit(dir.LastWriteTime);
                } catch { }
                // Removing the parent path leaves the last segment with a leading backslash:
                // C:\F\Ricevute gives \Ricevute, which the next line handles.
                var testo = directory.Replace(Path.GetDirectoryName(directory), "");
                subfolder.Text = testo.StartsWith(@"\") ? testo.Mid(2, testo.Length) : testo;
                subfolder.Path = directory;
                subfolder.Tipo = FolderFileType.Cartella;
                FolderItem item = new FolderItem()
                {
                    fi_edit = subfolder.Ultima_Modifica,
                    fi_father = subfolder,
                    fi_fullpath = subfolder.Path,
                    fi_nome = subfolder.Text,
                    fi_size = "",
                    fi_type = FolderFileType.Cartella,
                };
                item.setItem(FolderFileType.Cartella, subfolder.Path);
                source.Add(item);
            }
        }
        /// <summary>
        /// A server-only path has no files, and inaccessible folders add nothing. Each semicolon
        /// pattern becomes a case-insensitive regex and gets its own pass over the folder's
        /// top-level files.
        /// </summary>
        void addFiles(List<FolderItem> source, string path)
        {
            if (string.IsNullOrEmpty(path)
                || (path.StartsWith(@"\\") && ContaSegmentiUnc(path) == 1))
                return;
            if (!Folder.Accessibile(path)) return;
            DirectoryInfo dir = new DirectoryInfo(path);
            string[] filters = FilesFilter.Split(new char[] { ';' });
            foreach (var filter in filters)
            {
                // Matched without regard to case, as Windows does ("*.*" being every file).
                string re = "^" + Regex.Escape(filter == "*.*" ? "*" : filter).Replace(@"\*", ".*").Replace(@"\?", ".") + "$";
                FileInfo[] files = dir.GetFiles("*", SearchOption.TopDirectoryOnly).Where(f => Regex.IsMatch(f.Name, re, RegexOptions.IgnoreCase)).ToArray();
                foreach (FileInfo file in files)
                {
                    FolderItem item = new FolderItem()
                    {
                        fi_nome = file.Name,
                        fi_type = FolderFileType.File,
                        fi_size = Folder.getSize(file.Length),
                        fi_edit = Folder.getLastEdit(file.LastWriteTime),
                        fi_father = new Folder(path)
                    };
                    item.setItem(FolderFileType.File, item.fi_father.Path + "\\" + file.Name);
                    source.Add(item);
                }
            }
        }

        /// <summary>
        /// Only names ending in .xml or .p7m, in any case, are read; anything else is marked
        /// invalid. The bytes come from LeggiXmlDaFileXmlOP7M, are parsed as an invoice and
        /// summarised; a useful summary enables Open and, when ShowPreview is set, Preview with the
        /// bytes stored in its Tag.
        /// </summary>
        void AnalyzeXml(string filePath)
        {
            UseWaitCursor = true;
            Cursor = Cursors.WaitCursor;
            Cursor.Current = Cursors.WaitCursor;
            try {
                btnPreview.Tag = null;
                btnPreview.Enabled = false;
                if (filePath.ToLower().EndsWith(".xml") || filePath.ToLower().EndsWith(".p7m"))
                {
                    try
                    {
                        byte[] data = EngineXml.iP7M.LeggiXmlDaFileXmlOP7M(filePath);
                        tData.Text = string.Empty;
                        if (estractInformation(new EngineXml.FatturaElettronica(data), tData))
                        {
                            InvalidSelection = false;
                            tError.Visible = false;
                            tData.Visible = true;
                            btnPreview.Tag = new { filePath = filePath, filepathbytes = data };
                            btnPreview.Enabled = ShowPreview;
                            btnOpen.Enabled = true;
                        }
                        else
                            Invalid();
                    }
                    catch (Exception e)
                    {
                        // A .p7m that fails to read gets its own message in place of the exception
                        // text; other failures show the exception message through Invalid.
                        if (filePath.EndsWith(".p7m", StringComparison.OrdinalIgnoreCase))
                        {
                            //sembrerebbe un file xml rinominato in P7m
                            InvalidSelection = true;
                            tError.Text = "Il file ha estensione .p7m, ma non sembra essere un vero file firmato P7M. "
                                + "Probabilmente è già un XML rinominato male. Dettaglio: " + e.Message;
                            tError.Visible = true;
                            tData.Visible = false;
                            btnPreview.Tag = null;
                            btnPreview.Enabled = false;
                            btnOpen.Enabled = false;
                        }
                        else
                            Invalid(e);
                    }
                }
                else
                    Invalid();
            } finally {
                UseWaitCursor = false;
                Cursor = Cursors.Default;
                Cursor.Current = Cursors.Default;
            }
        }
        /// <summary>
        /// Marks the selection invalid, shows the default message or the exception text instead of
        /// the summary, and disables Open and Preview.
        /// </summary>
        void Invalid(Exception ex = null)
        {
            InvalidSelection = true;
            if (ex == null) {
                tError.Text = "Questo file NON è una Fattura Elettronica"; 
            } else {
                tError.Text = ex.Message;
            }
            tError.Visible = true;
            tData.Visible = false;
            btnPreview.Tag = null;
            btnPreview.Enabled = false;
            btnOpen.Enabled = false;
        }
        /// <summary>
        /// Writes three sections, seller, document details and buyer, each as a bold black title
        /// and orange text. The seller name is the denomination, or else first name and surname.
        /// Any exception from the invoice object reaches AnalyzeXml's catch.
        /// </summary>
        static bool estractInformation(EngineXml.FatturaElettronica f, RichTextBox tData)
        {
            Font bold = new Font("Microsoft Sans Serif", 10f, FontStyle.Bold);
            Font small = new Font("Microsoft Sans Serif", 10f, FontStyle.Bold);
            string text = "Cedente" + Environment.NewLine;
            CommonExtend.AppendRText(tData, text, bold, Color.Black);
            
            string _cedenteIva = (f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdPaese
                                      + f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdCodice).Trim();
            text = _cedenteIva + Environment.NewLine;
            var cedenteDenominazione = f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Denominazione.Trim();
            var cedenteNome= (f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Nome + " " +
                              f.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Cognome).Trim();
            if (cedenteDenominazione.Trim().Length > 0)
                text += cedenteDenominazione.Trim();
            else
                text += cedenteNome.Trim();

            text += Environment.NewLine + Environment.NewLine;
            CommonExtend.AppendRText(tData, text, small, Color.FromArgb(255, 128, 0));

            text = "Estremi documento" + Environment.NewLine;
            CommonExtend.AppendRText(tData, text, bold, Color.Black);
            text = (f.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento + " " +
                f.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data + " " +
                f.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero).Trim() + Environment.NewLine + Environment.NewLine;
            CommonExtend.AppendRText(tData, text, small, Color.FromArgb(255, 128, 0));


            CommonExtend.AppendRText(tData, "Cessionario Committente" + Environment.NewLine, bold, Color.Black);
            string cic = (f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdPaese +
                          f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdCodice).Trim();
            text = cic + Environment.NewLine;
            cedenteDenominazione = f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Denominazione.Trim();
            cedenteNome =(f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Nome + " " +
                          f.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Cognome).Trim();

            if (cedenteDenominazione.Length > 0)
                text += cedenteDenominazione;
            else
                text += cedenteNome;
            text += Environment.NewLine + Environment.NewLine;
            CommonExtend.AppendRText(tData, text, small, Color.FromArgb(255, 128, 0));
            // The name variables hold the buyer's values by now, so the result is true when the
            // seller's VAT id, the buyer's name fields or the buyer's VAT id give any text; when
            // all are blank AnalyzeXml calls Invalid.
            text = _cedenteIva + cedenteDenominazione + cedenteNome + cic;
            return text.Length > 0;
        }
    }
}
