/*
 * Saves a registry key to a file and restores a key from a file through native registry calls.
 * Each operation enables the token privileges it needs first and calls EnablePrivileges again with
 * attributes 0 in finally. A nonzero native result becomes a Win32Exception with system message
 * text from GetErrorMess. Any other failure is wrapped in an InvalidOperationException naming the
 * key. Before saving, an existing target file is either deleted or refused.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Security.Cryptography;
using Microsoft.VisualBasic;
using System.Security.Permissions;
using System.IO;
using System.Diagnostics;
using System.ComponentModel;
using System.Collections;
using System.Runtime.InteropServices;
using System.Security.Principal;
using System.Runtime.CompilerServices;
using Microsoft.Win32;
using PublicUntility.Api;
namespace PublicUntility.Helper
{
    /// <summary>
    /// Registry key helper class
    /// </summary>
    /// <remarks>
    /// 20170822
    /// </remarks>
    public class RegistryKeyHelper
    {
        /// <summary>
        /// Backups the registry key to file.
        /// </summary>
        /// <param name="key">The key.</param>
        /// <param name="fileName">Name of the file.</param>
        /// <param name="flags">The flags.</param>
        /// <param name="overrideFile">if set to <c>true</c> [override file].</param>
        /// <exception cref="System.InvalidOperationException"></exception>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void BackupRegKeyToFile(RegistryKey key, string fileName, NativeMethods.ExportKeyFormat flags, bool overrideFile = true)
        {
            // This runs outside the try, so if it throws, the exception propagates unwrapped and
            // the reset in finally does not run.
            EnablePrivileges(new string[] { "SeBackupPrivilege" }, NativeMethods.LuidAttributes.SePrivilegeEnabled);
            try
            {
                // With overrideFile false, an existing file raises IOException. The generic catch
                // below wraps it in InvalidOperationException.
                PreCheckFile(fileName, overrideFile);
                // A nonzero result is a Win32 error code.
                var error = NativeMethods.RegSaveKeyEx(key.Handle, fileName, IntPtr.Zero, (int)flags);
                if (error != 0)
                    throw new Win32Exception(error, GetErrorMess(error).ToString());
            }
            catch (Win32Exception)
            {
                // Rethrown unchanged so the next catch does not wrap it.
                throw;
            }
            catch (Exception ex)
            {
                throw new InvalidOperationException(string.Format("建立登錄檔備份檔發生錯誤，key:{0}", key.Name), ex);
            }
            finally
            {
                // Attributes 0 leave the privilege without the enabled flag, undoing the call
                // above.
                EnablePrivileges(new string[] { "SeBackupPrivilege" }, 0);
            }
        }
        /// <summary>
        /// Checks the target file before writing.
        /// </summary>
        /// <param name="c">The file name.</param>
        /// <param name="d">if set to <c>true</c> an existing file is deleted.</param>
        /// <exception cref="System.IO.IOException"></exception>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private static void PreCheckFile(string c, bool d)
        {
            // Nothing is done when the file is absent. An existing file is deleted only when d is
            // true.
            if (!File.Exists(c))
            {
                return;
            }
            if (!d)
            {
                throw new IOException(string.Format("專案文件已存在，filename:{0}。", c));
            }
            File.Delete(c);
        }
        /// <summary>
        /// Restores the registry key from file.
        /// </summary>
        /// <param name="key">The key.</param>
        /// <param name="fileName">Name of the file.</param>
        /// <param name="flags">The flags.</param>
        /// <exception cref="System.InvalidOperationException"></exception>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void RestoreRegKeyFromFile(RegistryKey key, string fileName, NativeMethods.RestoreKeyFormat flags)
        {
            // Restoring enables both the backup and the restore privilege, and both are reset in
            // finally.
            EnablePrivileges(new string[] { "SeBackupPrivilege", "SeRestorePrivilege" }, NativeMethods.LuidAttributes.SePrivilegeEnabled);
            try
            {
                int error = NativeMethods.RegRestoreKey(key.Handle, fileName, (int)flags);
                if (error != 0)
                    throw new Win32Exception(error, GetErrorMess(error).ToString());
            }
            catch (Win32Exception)
            {
                throw;
            }
            catch (Exception ex)
            {
                throw new InvalidOperationException(string.Format("建立登錄檔備份檔發生錯誤，key:{0}", key.Name), ex);
            }
            finally
            {
                EnablePrivileges(new string[] { "SeBackupPrivilege", "SeRestorePrivilege" }, 0);
            }

        }
        /// <summary>
        /// Gets the error mess.
        /// </summary>
        /// <param name="error">The error.</param>
        /// <returns></returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        static StringBuilder GetErrorMess(int error)
        {
            var buf = new StringBuilder(261);
            // 0x1000 is FORMAT_MESSAGE_FROM_SYSTEM, so the text is the system message for the
            // error code, written into the 261-character buffer.
            NativeMethods.FormatMessage(0x1000, IntPtr.Zero, (uint)error, 0, buf, 261, null);
            return buf;
        }
        /// <summary>
        /// Enables the privileges.
        /// </summary>
        /// <param name="privileges">The privileges.</param>
        /// <param name="attributes">The attributes.</param>
        /// <exception cref="System.ArgumentNullException">privileges</exception>
        [MethodImpl(MethodImplOptions.NoInlining)]
        static void EnablePrivileges(System.Collections.Generic.IEnumerable<string> privileges, NativeMethods.LuidAttributes attributes = NativeMethods.LuidAttributes.SePrivilegeEnabled)
        {
            NativeMethods.TokenPrivilegeLuid TP = default(NativeMethods.TokenPrivilegeLuid);
            if (privileges == null)
                throw new ArgumentNullException("privileges");
            // Each privilege is handled on its own pass: open the process token, fill one LUID
            // entry, adjust the token, close the handle.
            foreach (string strPrivilege in privileges)
            {

                var currentProcess = Process.GetCurrentProcess().Handle;
                var hTok = default(IntPtr);
                // If the token cannot be opened, this privilege is skipped without any error.
                if (!NativeMethods.OpenProcessToken(currentProcess,
                    NativeMethods.LuidAttributes.TokenQuery | NativeMethods.LuidAttributes.TokenAdjustPrivileges, ref hTok))
                    continue;

                try
                {
                    // TP is shared across iterations, so all three fields are reset for each
                    // privilege.
                    TP.Count = 1;
                    TP.Luid = 0;
                    TP.Attr = attributes;

                    // An unknown privilege name makes the lookup fail, and that privilege is
                    // skipped silently.
                    if (NativeMethods.LookupPrivilegeValue(null, strPrivilege, ref TP.Luid))
                    {
                        NativeMethods.AdjustTokenPrivileges(hTok, false, ref TP, 0, IntPtr.Zero, IntPtr.Zero);

                        // The outcome is judged by the last Win32 error instead of the return
                        // value. Any nonzero value throws a Win32Exception built from that error.
                        if (Marshal.GetLastWin32Error() != 0)
                            throw new Win32Exception();
                    }
                }
                finally
                {
                    // Closed in finally so the handle is released even when the adjustment throws.
                    NativeMethods.CloseHandle(hTok);
                }
            }
        }
    }
}
