using System.IO;
using Mono.Unix;

namespace AlneNix
{
    /// <summary>
    /// File symbolic links, through Mono's Unix file API.
    /// </summary>
    public class SymbolicLink
    {
        public static void CreateFileLink(string linkName, string targetFileName)
        {
            new UnixFileInfo(targetFileName).CreateSymbolicLink(linkName);
        }

        public static string GetTarget(string linkName)
        {
            return new UnixSymbolicLinkInfo(linkName).GetContents().FullName;
        }

        /// <summary>
        /// True for a link whose target exists.
        /// </summary>
        public static bool Exists(string linkName)
        {
            UnixSymbolicLinkInfo link = new UnixSymbolicLinkInfo(linkName);
            return link.IsSymbolicLink && File.Exists(link.GetContents().FullName);
        }
    }
}
