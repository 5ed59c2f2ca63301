// Stands in for ExpTreeLib's CProcDataObject, which packs the Windows shell's item ID lists of dragged items
// into a "Shell IDList Array". Off Windows there is no shell namespace and no item ID list.
using System.Collections;
using System.IO;

namespace ExplorerInterface
{
    public static class CProcDataObject
    {
        /// <summary>Always Nothing here: the items have no shell ID lists, and the caller then offers the drag
        /// as a FileDrop of their paths alone.</summary>
        public static MemoryStream MakeShellIDArray(ArrayList items)
        {
            return null;
        }
    }
}
