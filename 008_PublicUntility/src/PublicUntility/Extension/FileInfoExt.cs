using System;
using System.ComponentModel;
using System.Collections.Concurrent;
using System.IO;
using System.Runtime.CompilerServices;

namespace PublicUntility.Extension
{
    using Microsoft.VisualBasic.CompilerServices;

    /// <summary>
    /// Extension methods for file info.
    /// </summary>
    [global::Microsoft.VisualBasic.CompilerServices.StandardModule]
    public sealed class FileInfoExt
    {
        #region "Extension"
        #region "Reference-counting File Watcher"
        /// <summary>
        /// Reference-count mappings between non-direct file name and the file watchers.
        /// </summary>
        private static readonly ConcurrentDictionary<string, Tuple<FileSystemWatcher, long>> filewatchers;

        /// <summary>
        /// Initializes static members of the <see cref="FileInfoExt"/> class.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        static FileInfoExt()
        {
            {
                // Keys ignore case because Windows paths do; "C:\A.txt" and "c:\a.txt" share one
                // entry.
                filewatchers = new ConcurrentDictionary<string, Tuple<FileSystemWatcher, long>>(StringComparer.OrdinalIgnoreCase);
            }
        }

        /// <summary>
        /// Acquires the file stream lock by specifying specific file name.
        /// </summary>
        /// <param name="file">The file.</param>
        /// <returns>The <see cref="FileStream"/>.</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static FileStream AcquireFileLock(FileInfo file)
        {
            // A null file gives a null stream, not an exception.
            if (file == null)
            {
                return null;
            }

            bool isNew;
            // Entries are keyed by full path so every caller for one file shares one stream and
            // one count. ReadWrite sharing lets other writers keep the file open while deletion or
            // renaming is blocked. FileMode.Open requires the file to exist.
            return ReferenceCountingExt.AcquireMapping<string, FileStream>(file.FullName, out isNew, StringComparer.OrdinalIgnoreCase, file.FullName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite);
        }

        /// <summary>
        /// Acquires the file stream lock by specifying specific file name.
        /// </summary>
        /// <param name="file">The file.</param>
        /// <returns>The <see cref="FileStream"/>.</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static FileStream AcquireFileLock(string file)
        {
            // Null or empty paths give null instead of an ArgumentException from FileInfo.
            if (string.IsNullOrEmpty(file))
            {
                return null;
            }

            // Relative paths resolve against the current directory here.
            return AcquireFileLock(new FileInfo(file));
        }

        /// <summary>
        /// Acquires the file watcher lock by specifying specific file name.
        /// </summary>
        /// <param name="file">The file.</param>
        /// <param name="notifyFilter">The notification filter.</param>
        /// <param name="syncObject">The synchronization target object.</param>
        /// <returns>The <see cref="FileSystemWatcher"/>.</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static FileSystemWatcher AcquireWatcher(FileInfo file, NotifyFilters notifyFilter = NotifyFilters.FileName | NotifyFilters.DirectoryName, ISynchronizeInvoke syncObject = null)
        {
            // get directory info
            var neoDir = file.Directory;
            // Directory is null for a root path, so no watcher is made.
            if (neoDir == null)
            {
                return null;
            }

            bool isNew;
            // The key is the file path but the watcher watches the containing directory, so two
            // files in one folder get separate watchers.
            var x = ReferenceCountingExt.AcquireMapping<string, FileSystemWatcher>(file.FullName, out isNew, StringComparer.OrdinalIgnoreCase, neoDir.FullName);
            // Settings apply only when the watcher is first created; later callers get the first
            // caller's filter and sync object.
            if (isNew && x != null)
            {
                x.NotifyFilter = notifyFilter;
                // A sync object such as a Form makes events run on its thread.
                x.SynchronizingObject = syncObject;
            }

            return x;
        }

        /// <summary>
        /// Acquires the file watcher lock by specifying specific file name.
        /// </summary>
        /// <param name="file">The file.</param>
        /// <param name="notifyFilter">The notification filter.</param>
        /// <param name="syncObject">The synchronization target object.</param>
        /// <returns>The <see cref="FileSystemWatcher"/>.</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static FileSystemWatcher AcquireWatcher(string file, NotifyFilters notifyFilter = NotifyFilters.FileName | NotifyFilters.DirectoryName, ISynchronizeInvoke syncObject = null)
        {
            // Null or empty paths give null without creating a watcher.
            if (string.IsNullOrEmpty(file))
            {
                return null;
            }

            return AcquireWatcher(new FileInfo(file), notifyFilter, syncObject);
        }

        /// <summary>
        /// Moves the specified destination file name.
        /// </summary>
        /// <param name="file">The file.</param>
        /// <param name="destFileName">Destination name of the file.</param>
        /// <param name="overwrite">If set to <c>true</c> this instance is overwrite.</param>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void MoveTo(FileInfo file, string destFileName, bool overwrite)
        {
            try
            {
                // A plain move fails when the destination exists or across volumes; the catch
                // handles both.
                file.MoveTo(destFileName);
            }

            catch (Exception ex)
            {
                // Records the error for VB Err state while the fallback runs.
                ProjectData.SetProjectError(ex);
                // With overwrite false this throws when the destination exists, and the source is
                // kept.
                file.CopyTo(destFileName, overwrite);
                // The source is deleted only after a successful copy, so a failed copy never loses
                // data.
                file.Delete();
                // Reached only if copy and delete succeed; otherwise the copy or delete exception
                // propagates.
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Releases the file stream lock.
        /// </summary>
        /// <param name="file">The file.</param>
        /// <returns>The <see cref="FileStream"/>.</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static FileStream ReleaseFileLock(FileInfo file)
        {
            if (file == null)
            {
                return null;
            }

            // The mapping arguments must match those used to acquire the lock, key and comparer
            // included.
            return ReferenceCountingExt.ReleaseMapping<string, FileStream>(file.FullName, StringComparer.OrdinalIgnoreCase, file.FullName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite);
        }

        /// <summary>
        /// Releases the file stream lock.
        /// </summary>
        /// <param name="file">The file.</param>
        /// <returns>The <see cref="FileStream"/>.</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static FileStream ReleaseFileLock(string file)
        {
            // Null or empty paths give null and release nothing.
            if (string.IsNullOrEmpty(file))
            {
                return null;
            }

            return ReleaseFileLock(new FileInfo(file));
        }

        /// <summary>
        /// Releases the file watcher lock.
        /// </summary>
        /// <param name="file">The file.</param>
        /// <returns>The <see cref="FileSystemWatcher"/>.</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static FileSystemWatcher ReleaseWatcher(FileInfo file)
        {
            // get directory info
            var neoDir = file.Directory;
            // A root path has no directory, matching the acquire side, so nothing is released.
            if (neoDir == null)
            {
                return null;
            }

            // Releasing uses the same file key and directory path as the acquire call.
            return ReferenceCountingExt.ReleaseMapping<string, FileSystemWatcher>(file.FullName, StringComparer.OrdinalIgnoreCase, neoDir.FullName);
        }

        /// <summary>
        /// Releases the file watcher lock.
        /// </summary>
        /// <param name="file">The file.</param>
        /// <returns>The <see cref="FileSystemWatcher"/>.</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static FileSystemWatcher ReleaseWatcher(string file)
        {
            // Null or empty paths give null and release nothing.
            if (string.IsNullOrEmpty(file))
            {
                return null;
            }

            return ReleaseWatcher(new FileInfo(file));
        }
        #endregion
        #endregion
    }
}
