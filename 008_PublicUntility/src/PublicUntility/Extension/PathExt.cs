using System;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

using Microsoft.VisualBasic.CompilerServices;

using PublicUntility.Api;
using PublicUntility.Helper;

using static PublicUntility.Api.NativeMethods;

namespace PublicUntility.Extension
{
    /// <summary>
    /// Extensions for file/directory query
    /// </summary>
    [StandardModule()]
    public sealed class PathExt
    {
        /// <summary>
        /// Send to recycle bin, no warning, no errors, no confirmation
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
	    public static bool DeleteCompletelySilent(string path)
        {
            // Only the file is removed outright, because FOF_ALLOWUNDO is not set, and the shell
            // shows no progress, confirmation or error dialog.
            return DeleteFile(path, FileOperationFlags.FOF_SILENT | FileOperationFlags.FOF_NOCONFIRMATION | FileOperationFlags.FOF_NOERRORUI);
        }

        /// <summary>
        /// Delete a file use FileOperation API
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining), CLSCompliant(false)]
	    public static bool DeleteFile(string path, FileOperationFlags flags = default)
        {
            bool DeleteFileRet = default;
            if (!File.Exists(path) && !Directory.Exists(path))
            {
                // A path that is neither an existing file nor an existing directory counts as
                // success.
                return true;
            }

            try
            {
                // pFrom holds a list that ends with an extra null, so the appended '\0' marks the
                // end of this single-item list.
                var op = new SHFILEOPSTRUCT {
                    wFunc = FileOperationType.FO_DELETE,
                    pFrom = Path.GetFullPath(path) + '\0',
                    fFlags = flags
                };
                // SHFileOperation returns zero on success. A user cancel can still return zero, so
                // true does not prove the file is gone.
                return SHFileOperation(ref op) == 0;
            }
            catch (Exception ex)
            {
                // Any failure in the call or in marshalling becomes false, and the exception is
                // dropped.
                DeleteFileRet = false;
            }

            return DeleteFileRet;
        }

        /// <summary>
        /// Get a temp path in system temp directory
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
	    public static string GetTempFilePath()
        {
            // This calls the overload below with no extension, which gives a bare GUID name.
            return GetTempFilePath(string.Empty);
        }

        /// <summary>
        /// Get a temp path in system temp directory
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
	    public static string GetTempFilePath(string ext)
        {
            string GetTempFilePathRet = default;
            string path;
            string extStr;
            Guid guid;
            do
            {
                path = Path.GetTempPath();
                guid = Guid.NewGuid();
                // The extension gets a leading dot, so "txt" and ".txt" both give "<guid>.txt". A
                // null or empty value gives a bare GUID name.
                extStr = string.IsNullOrEmpty(ext) ? "" : ext.StartsWith(".") ? ext : "." + ext;
                // Only the name is built here. Nothing is created on disk, so another process can
                // take the same path before the caller uses it.
                GetTempFilePathRet = Path.Combine(path, string.Format("{0}{1}", guid, extStr));
            }
            while (File.Exists(GetTempFilePathRet) | Directory.Exists(GetTempFilePathRet));
            return GetTempFilePathRet;
        }

        /// <summary>
        /// return valid path who don't contains a path in existsPaths, or make the full path valid
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
        public static string GetValidPath(string path, string[] existsPaths = null)
        {
            // The whole path is cleaned first so that the directory and file name split below
            // works on separators that are already valid.
            path = GetValidPathname(path);
            return GetValidPathEx(Path.GetDirectoryName(path), Path.GetFileName(path), existsPaths);
        }

        /// <summary>
        /// return valid path who don't contains a path in existsPaths, or make the full path valid
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
        public static string GetValidPathEx(string dir, string name, string[] existsPaths = null)
        {
            name = GetValidPathname(name);
            return GetValidPath(dir, Path.GetFileNameWithoutExtension(name), Path.GetExtension(name), existsPaths);
        }

        /// <summary>
        /// return valid path who don't contains a path in existsPaths, or make the full path valid
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
        public static string GetValidPath(string dir, string name, string ext, string[] existsPaths = null)
        {
            string GetValidPathRet = default;
            try
            {
                dir = GetValidPathname(dir);
                name = GetValidPathname(name);
                ext = GetValidPathname(ext);
                string path;
                int i;
                if (!string.IsNullOrEmpty(ext))
                {
                    ext = ext.Trim();
                    if (!ext.StartsWith("."))
                        ext = "." + ext;
                }

                // This stops a doubled extension. For example, name "a.txt" with ext "txt" gives
                // "a.txt" and not "a.txt.txt".
                if (Path.HasExtension(name) && string.Equals(Path.GetExtension(name), ext, StringComparison.OrdinalIgnoreCase))
                    name = Path.GetFileNameWithoutExtension(name);
                path = Path.Combine(dir, $"{name}{ext}");
                // Candidates are "a.txt", then "a.1.txt", "a.2.txt", and so on. If every index up
                // to int.MaxValue is taken, the last candidate is returned even though it is in
                // use.
                for (i = 1; i < int.MaxValue; i++)
                {
                    // A candidate is free only when no file exists at that path and existsPaths
                    // does not hold it. The existsPaths match is an exact, case-sensitive string
                    // compare. Existing directories are not checked.
                    if (!(File.Exists(path) | (!(existsPaths is null) && existsPaths.Contains(path))))
                        break;
                    path = Path.Combine(dir, $"{name}.{i}{ext}");
                }
                GetValidPathRet = path;
            }
            catch (Exception ex)
            {
                // On any exception the plain dir/name/ext combination is returned without checking
                // whether it is already used.
                GetValidPathRet = Path.Combine(dir, $"{name}{ext}");
            }
            return GetValidPathRet;
        }

        /// <summary>
        /// return valid path , remove all invalid chars and limit by scope
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
	    public static string GetValidPathname(string str)
        {
            string GetValidPathnameRet = default;
            try
            {
                if (!string.IsNullOrEmpty(str))
                {
                    str = str.Trim();
                    if (!string.IsNullOrEmpty(str))
                    {
                        // Forward slashes are turned into the platform separator before the split,
                        // so "C:/a/b" is handled like "C:\a\b".
                        str = str.Replace('/', Path.DirectorySeparatorChar);
                        string p, rels;

                        // split the drive and path
                        p = str.Split(Path.VolumeSeparatorChar)[0] + Path.VolumeSeparatorChar;
                        // The prefix is kept only for rooted forms such as "C:\...". For "C:a" or
                        // for a relative path it is cleared, and a colon left in a name is
                        // replaced with '_' later.
                        p = str.StartsWith(p + Path.DirectorySeparatorChar) ? p : string.Empty;
                        // With an empty prefix, RelativeTo returns the input unchanged. Otherwise
                        // it removes the drive part and leaves "a\b".
                        rels = RelativeTo(str, p, @"\");
                        p = p ?? string.Empty;
                        // Each segment has its invalid file name characters replaced with '_', so
                        // "a?b" becomes "a_b". Separators are kept because the split runs on them
                        // first.
                        rels = !string.IsNullOrEmpty(rels) ? string.Join(Path.DirectorySeparatorChar.ToString(), rels.Split(Path.DirectorySeparatorChar).Select(s => string.Join("_", s.Split(Path.GetInvalidFileNameChars()))).ToArray()) : string.Empty;
                        GetValidPathnameRet = string.IsNullOrEmpty(p) ? rels : $"{p}{Path.DirectorySeparatorChar}{rels}";
                    }
                    else
                    {
                        GetValidPathnameRet = string.Empty;
                    }
                }
                else
                {
                    GetValidPathnameRet = string.Empty;
                }
            }
            catch (Exception ex)
            {
                // If anything throws, the trimmed input is returned without its characters being
                // cleaned.
                GetValidPathnameRet = str;
            }

            return GetValidPathnameRet;
        }

        /// <summary>
        /// open a explorer window with selected files, if not given any file selection, open the folder
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
	    public static void OpenFolderAndSelectFiles(string folderOrFile, params string[] filesToSelect)
        {
            if (!Directory.Exists(folderOrFile) && !File.Exists(folderOrFile))
                return;
            // The PIDL is allocated here and must be freed with FreeCoTaskMem, which the outer
            // finally does on every path out.
            var folder = NativeMethods.ILCreateFromPath(folderOrFile);
            try
            {
                try
                {
                    if (Directory.Exists(folderOrFile))
                    {
                        // Names that are not existing files are skipped without notice, so
                        // directories given in filesToSelect are never selected.
                        var filePidls = filesToSelect.Where(File.Exists).Select(NativeMethods.ILCreateFromPath).ToArray();
                        try
                        {
                            if (filePidls.Length > 0)
                            {
                                SHOpenFolderAndSelectItems(folder, (uint)filePidls.Length, filePidls, OpenFolderAndSelectItems.None);
                            }
                            else
                            {
                                // With no valid files to select, the folder PIDL is passed as its
                                // own single item so that Explorer opens it.
                                SHOpenFolderAndSelectItems(folder, 1u, new[] { folder }, OpenFolderAndSelectItems.None);
                            }
                        }
                        finally
                        {
                            // Each file PIDL is freed even if the shell call throws, since they
                            // are separate allocations from the folder PIDL.
                            filePidls.ForEach(Marshal.FreeCoTaskMem);
                        }
                    }
                    else if (File.Exists(folderOrFile))
                    {
                        // A file path with zero items makes the shell open the file's parent
                        // folder with that file selected.
                        NativeMethods.SHOpenFolderAndSelectItems(folder, 0u, null, OpenFolderAndSelectItems.None);
                    }
                }
                catch (Exception ex)
                {
                }
            }
            finally
            {
                Marshal.FreeCoTaskMem(folder);
            }
        }

        /// <summary>
        /// make a path same as another
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
	    public static string RelativeTo(string strSrc, string strDest, string separator = @"\")
        {
            string RelativeToRet = default;
            if (string.IsNullOrEmpty(strDest))
            {
                RelativeToRet = strSrc ?? string.Empty;
            }
            else
            {
                string[] arrSrc, arrDest;
                int i;
                // The split always uses backslash, whatever separator is passed, and empty
                // segments are dropped, so "\a\\b" becomes ["a","b"].
                arrSrc = strSrc.Split(@"\".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                arrDest = strDest.Split(@"\".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                // Matching segments are compared position by position, ignoring case. A later
                // match is also removed even after an earlier pair differed.
                for (i = 0; i <= Math.Min(arrSrc.Length, arrDest.Length) - 1; i++)
                {
                    if (string.Equals(arrSrc[i], arrDest[i], StringComparison.OrdinalIgnoreCase))
                    {
                        arrDest[i] = null;
                        arrSrc[i] = null;
                    }
                }

                // Re-joining and splitting again packs the non-null segments, because string.Join
                // writes null items as empty text.
                arrSrc = string.Join(@"\", arrSrc).Split(@"\".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                arrDest = string.Join(@"\", arrDest).Split(@"\".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
                // Each leftover dest segment adds one empty entry in front, so a leading separator
                // is added per segment and not "..". For example, src "C:\x\y" with dest "C:"
                // gives "x\y".
                RelativeToRet = string.Join(separator, Enumerable.Repeat("", arrDest.Length)
                .Concat(arrSrc).ToArray());
            }

            return RelativeToRet;
        }

        /// <summary>
        /// Send a file or directory to recycle bin
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining), CLSCompliant(false)]
	    public static bool SendToRecycleBin(string path, FileOperationFlags flags = default)
        {
            // Undo is always added to the caller's flags, and the shell honours it only for a
            // fully qualified path.
            return DeleteFile(path, FileOperationFlags.FOF_ALLOWUNDO | flags);
        }

        /// <summary>
        /// Send to recycle bin, no warning, no errors, no confirmation
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
	    public static bool SendToRecycleBinSilent(string path)
        {
            return SendToRecycleBin(path, FileOperationFlags.FOF_SILENT | FileOperationFlags.FOF_NOCONFIRMATION | FileOperationFlags.FOF_NOERRORUI);
        }

        /// <summary>
        /// Send to recycle bin, no errors, no confirmation, show warning when delete
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
	    public static bool SendToRecycleBinWarning(string path)
        {
            // Confirmation is suppressed, but the shell still warns when the item is too large for
            // the recycle bin and would be deleted for good.
            return SendToRecycleBin(path, FileOperationFlags.FOF_NOCONFIRMATION | FileOperationFlags.FOF_WANTNUKEWARNING);
        }

        /// <summary>
        /// convert a path as a explorer.exe command line parameter
        /// </summary>
	    [MethodImpl(MethodImplOptions.NoInlining)]
	    public static string ToExplorerParameter(string str, bool select = false)
        {
            return string.Format(
                "{2}{0}{1}{0}",
                '"',
                str,
                select ? "/select," : string.Empty
            );
        }
    }
}
