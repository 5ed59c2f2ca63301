// Stands in for ExpTreeLib's ExpTree (a folder tree of the Windows shell namespace) with a TreeView of CShItem
// folders: rooted at the Desktop (the user's home), which holds My Computer (the file system root). Folders are
// read when their node is first expanded.
using System;
using System.Windows.Forms;

namespace ExplorerInterface
{
    public class ExpTree : UserControl
    {
        public enum StartDir
        {
            Desktop
        }

        public delegate void ExpTreeNodeSelectedEventHandler(string SelPath, CShItem Item);

        /// <summary>Raised with the path and item of the folder whose node becomes selected.</summary>
        public event ExpTreeNodeSelectedEventHandler ExpTreeNodeSelected;

        private readonly TreeView tree;
        private CShItem root;
        private StartDir startUpDirectory = StartDir.Desktop;
        private bool raised;

        public ExpTree()
        {
            tree = new TreeView { Dock = DockStyle.Fill, HideSelection = false, ImageList = SystemImageListManager.SmallImageList() };
            tree.BeforeExpand += (sender, e) => Fill(e.Node);
            tree.AfterSelect += (sender, e) => RaiseSelected(e.Node);
            tree.MouseUp += (sender, e) => OnMouseUp(e);
            Controls.Add(tree);
        }

        public bool ShowRootLines
        {
            get { return tree.ShowRootLines; }
            set { tree.ShowRootLines = value; }
        }

        public StartDir StartUpDirectory
        {
            get { return startUpDirectory; }
            set
            {
                startUpDirectory = value;
                RootItem = CShItem.GetDeskTop();
            }
        }

        /// <summary>Setting it rebuilds the tree on that item and selects it.</summary>
        public CShItem RootItem
        {
            get { return root; }
            set
            {
                Build(value);
                SelectNode(tree.Nodes[0]);
            }
        }

        public CShItem SelectedItem
        {
            get { return tree.SelectedNode == null ? null : (CShItem)tree.SelectedNode.Tag; }
        }

        /// <summary>Reads the tree again from rootItem, or from the current root when it is Nothing, and
        /// selects the folder that was selected if it is still there.</summary>
        public void RefreshTree(CShItem rootItem)
        {
            string selected = SelectedItem == null ? null : SelectedItem.Path;
            Build(new CShItem((rootItem ?? root ?? CShItem.GetDeskTop()).Path));
            TreeNode node = selected == null ? null : Find(selected);
            SelectNode(node ?? tree.Nodes[0]);
        }

        /// <summary>Opens the tree down to the item's folder and selects it; False when it is not under the root.</summary>
        public bool ExpandANode(CShItem item)
        {
            TreeNode node = Find(item.Path);
            if (node == null) return false;
            node.Expand();
            SelectNode(node);
            return true;
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (root == null) StartUpDirectory = startUpDirectory;
        }

        private void Build(CShItem item)
        {
            TreeNode node = NewNode(item);
            root = item;
            tree.BeginUpdate();
            tree.Nodes.Clear();
            tree.Nodes.Add(node);
            node.Expand();
            tree.EndUpdate();
        }

        private static TreeNode NewNode(CShItem item)
        {
            var node = new TreeNode(item.DisplayName)
            {
                Tag = item,
                ImageIndex = SystemImageListManager.GetIconIndex(item, false, false),
                SelectedImageIndex = SystemImageListManager.GetIconIndex(item, true, true)
            };
            // A placeholder child gives the node its expand button until the folder is read.
            if (item.HasSubFolders()) node.Nodes.Add(new TreeNode());
            return node;
        }

        private static void Fill(TreeNode node)
        {
            if (node.Nodes.Count != 1 || node.Nodes[0].Tag != null) return;
            node.Nodes.Clear();
            var folders = ((CShItem)node.Tag).GetDirectories(true);
            folders.Sort();
            foreach (CShItem folder in folders) node.Nodes.Add(NewNode(folder));
        }

        /// <summary>Walks down from the root through the folders whose paths lead to path.</summary>
        private TreeNode Find(string path)
        {
            path = new CShItem(path).Path;
            TreeNode node = tree.Nodes.Count == 0 ? null : tree.Nodes[0];
            while (node != null && ((CShItem)node.Tag).Path != path)
            {
                Fill(node);
                TreeNode next = null;
                foreach (TreeNode child in node.Nodes)
                {
                    string childPath = ((CShItem)child.Tag).Path;
                    string prefix = childPath.TrimEnd(System.IO.Path.DirectorySeparatorChar) + System.IO.Path.DirectorySeparatorChar;
                    bool leads = childPath == path || path.StartsWith(prefix, StringComparison.Ordinal);
                    if (leads && (next == null || childPath.Length > ((CShItem)next.Tag).Path.Length)) next = child;
                }
                node = next;
            }
            return node;
        }

        /// <summary>Selects the node and raises ExpTreeNodeSelected once, also when the TreeView has no handle yet
        /// and raises no AfterSelect, or when the node was selected already.</summary>
        private void SelectNode(TreeNode node)
        {
            raised = false;
            tree.SelectedNode = node;
            if (!raised) RaiseSelected(node);
        }

        private void RaiseSelected(TreeNode node)
        {
            raised = true;
            var item = (CShItem)node.Tag;
            ExpTreeNodeSelected?.Invoke(item.Path, item);
        }
    }
}
