/*
 * Text helpers for a WinForms-style app: splitting command lines, shortening text to fit a pixel
 * width, launching a URL in a browser found in the registry, cleaning file, path and XML text, and
 * converting between full-width and ASCII forms. Compiled regexes and a dynamically compiled
 * evaluator sit in Lazy fields, so each is built once on first use and then shared.
 * CommandLineToArgs builds on Split and TrimMatchingQuotes, OpenUrl parses its browser command
 * with CommandLineToArgs, and GetEllipsisText uses the two word regexes.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;
using System.Linq;
using System.CodeDom.Compiler;
using System.Text.RegularExpressions;

namespace PublicUntility.Extension
{
    public static class StringExt
    {
        /// <summary>
        /// Middle is End|Start (3), so a Middle test must compare the whole masked value, while End
        /// and Start tests also match Middle. Path and Word add to one of these and do nothing
        /// alone.
        /// </summary>
        [Flags()]
        public enum EllipsisFormat
        {
            None = 0,
            End = 1,
            Start = 2,
            Middle = 3,
            Path = 4,
            Word = 8
        }

        public const string EllipsisChars = "...";

        /// <summary>
        /// Compiles source from resources in memory and creates one instance of a type from it.
        /// Lazy runs this once; if the factory throws, Lazy caches the exception and every later
        /// Eval rethrows it.
        /// </summary>
        private static readonly Lazy<object> shellEval = new Lazy<object>(() =>
        {
            CodeDomProvider provider = null;
            try
            {
                provider = CodeDomProvider.CreateProvider(ResourceHost.ResourceStrings.wwoVwhdm2s(3668));
                var param = new CompilerParameters() {GenerateInMemory = true};
                return Activator.CreateInstance(provider.CompileAssemblyFromSource(param, ResourceHost.ResourceStrings.wwoVwhdm2s(3686))
                                                        .CompiledAssembly.GetType(ResourceHost.ResourceStrings.wwoVwhdm2s(3864)));
            }
            finally
            {
                // Disposing the provider after compiling leaves the compiled assembly and the
                // created instance in use.
                if (provider != null)
                    ((IDisposable) provider).Dispose();
            }
        });

        /// <summary>
        /// Splits on the delimiter only outside quotes. Empty pieces are dropped and matching outer
        /// quotes are removed, so `a  "b c" d` gives a, b c, d. Null or empty input gives an empty
        /// array.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string[] CommandLineToArgs(string commandLine, char delimiter = ' ', char quote = '"')
        {
            bool isOut = false;
            // isOut is captured state that flips on every quote char. It relies on Split calling
            // the predicate once per char, left to right.
            var parts = Split(commandLine, argument =>
            {
                if (argument == quote)
                    isOut = !isOut;
                return !isOut && argument == delimiter;
            });

            if (parts == null)
                return new string[0];

            return parts.Select(arg => TrimMatchingQuotes(arg.Trim(), quote)).Where(arg => !string.IsNullOrEmpty(arg)).ToArray();
        }

        /// <summary>
        /// A null str gives false; a null value makes IndexOf throw.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool Contains(string str, string value, StringComparison comparisonType)
        {
            return str != null && (str.IndexOf(value, comparisonType) >= 0);
        }

        /// <summary>
        /// Returns null for a null, empty or whitespace-only statement. Otherwise it passes the
        /// statement as the single argument of a named method on the shared evaluator instance and
        /// returns that method's result.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static object Eval(string statement)
        {
            if (shellEval.Value == null || string.IsNullOrEmpty(statement) || string.IsNullOrEmpty(statement.Trim()))
                return null;

            return RuntimeExt.InvokeMethod(ResourceHost.ResourceStrings.wwoVwhdm2s(2318), shellEval.Value, new object[] {statement});
        }

        /// <summary>
        /// Shortens text until MeasureString says it fits in width, replacing a removed run with
        /// the resource marker string. Kept length is found by binary search. Returns text
        /// unchanged if it already fits or if neither the End nor the Start bit is set.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string GetEllipsisText(string text, Font font, float width, EllipsisFormat options)
        {
            if (string.IsNullOrEmpty(text))
                return text;

            if ((((int) options) & ((int) (EllipsisFormat.End | EllipsisFormat.Start))) == 0)
                return text;

            // A Graphics for the screen (hwnd zero) serves only for measuring strings and is
            // disposed on return.
            using (var bitmap = Graphics.FromHwnd(IntPtr.Zero))
            {
                if (bitmap.MeasureString(text, font).Width <= width)
                    return text;

                string directoryRoot = "";
                string dirPath = text;
                string fileName = "";

                // In path mode only the directory part between the root and the file name is
                // shortened, and root and file name are added back on each try.
                if ((((int) options) & (int) EllipsisFormat.Path) != 0)
                {
                    directoryRoot = Path.GetPathRoot(text);
                    string directoryName = Path.GetDirectoryName(text);
                    dirPath = directoryName == null ? "" : directoryName.Substring(directoryRoot.Length);
                    fileName = Path.GetFileName(text);
                }

                // replaceStartIndex is the kept length proven to fit so far, and replaceLength is
                // the next step to try adding. The loop ends when the step reaches 1.
                int replaceStartIndex = 0;
                int replaceLength = dirPath.Length;

                string result = "";

                // Binary searching for the longest kept part that still fits into the width
                while (replaceLength > 1)
                {
                    // Halves the step, rounding half to even: 10 gives 5, 5 gives 2 (2.5 rounds to
                    // 2), and 7 gives 4.
                    replaceLength = (int) Math.Round(replaceLength - replaceLength / 2d);
                    int replaceEndIndex = replaceStartIndex + replaceLength;
                    int tailIndex = dirPath.Length;

                    // A step that would keep more than dirPath holds is skipped, but the loop
                    // still halves it next time.
                    if (replaceEndIndex > tailIndex)
                    {
                        continue;
                    }

                    // Middle splits the kept count between the two ends. With length 10 and 6
                    // kept, tailIndex becomes 7 and replaceEndIndex 3, which keeps 3 chars at each
                    // end.
                    if ((((int) options) & (int) EllipsisFormat.Middle) == (int) EllipsisFormat.Middle)
                    {
                        tailIndex = (int) Math.Round(tailIndex - replaceEndIndex / 2d);
                        replaceEndIndex = (int) Math.Round(replaceEndIndex - replaceEndIndex / 2d);
                    }
                    else if ((((int) options) & (int) EllipsisFormat.Start) != 0)
                    {
                        // Start keeps only the last replaceEndIndex chars: the tail starts there
                        // and the front is empty.
                        tailIndex -= replaceEndIndex;
                        replaceEndIndex = 0;
                    }

                    if ((((int) options) & (int) EllipsisFormat.Word) != 0)
                    {
                        // If the word option is set, the kept parts only end at word boundaries
                        if ((((int) options) & (int) EllipsisFormat.End) != 0)
                        {
                            // Shortens the kept front by the length of the startWordRegex match
                            // found inside the kept front. For Middle, this rule and the tail rule
                            // below both apply.
                            replaceEndIndex -= startWordRegex.Value.Match(dirPath, 0, replaceEndIndex).Length;
                        }

                        if ((((int) options) & (int) EllipsisFormat.Start) != 0)
                        {
                            // Moves the tail start forward by the length of the endWordRegex match
                            // that begins at tailIndex.
                            tailIndex += endWordRegex.Value.Match(dirPath, tailIndex).Length;
                        }
                    }

                    string tempText = dirPath.Substring(0, replaceEndIndex) + ResourceHost.ResourceStrings.wwoVwhdm2s(2330) + dirPath.Substring(tailIndex);

                    if ((((int) options) & (int) EllipsisFormat.Path) != 0)
                    {
                        tempText = Path.Combine(Path.Combine(directoryRoot, tempText), fileName);
                    }

                    if (bitmap.MeasureString(tempText, font).Width > width)
                    {
                        continue;
                    }

                    // The candidate fits, so its length becomes the new floor and the candidate is
                    // remembered as the best result.
                    replaceStartIndex += replaceLength;
                    result = tempText;
                }

                // If nothing is eillapsed, which means the whole text is too long to be eillapsed
                if (replaceStartIndex == 0)
                {
                    // Reached when no candidate fits, including a dirPath of length 0 or 1 where
                    // the loop never runs. Outside path mode only the marker is returned.
                    if ((((int) options) & (int) EllipsisFormat.Path) == 0)
                        return ResourceHost.ResourceStrings.wwoVwhdm2s(2330);

                    // With no root and no directory there is nothing to shorten, so the file name
                    // comes back even if it is too wide.
                    if (directoryRoot.Length == 0 && dirPath.Length == 0)
                        return fileName;

                    // Tries root, marker and file name first, then drops the root if that is still
                    // too wide. The last form is returned without measuring.
                    result = Path.Combine(Path.Combine(directoryRoot, ResourceHost.ResourceStrings.wwoVwhdm2s(2330)), fileName);
                    if (bitmap.MeasureString(result, font).Width > width)
                    {
                        result = Path.Combine(ResourceHost.ResourceStrings.wwoVwhdm2s(2330), fileName);
                    }
                }

                return result;
            }
        }

        /// <summary>
        /// True for U+FF01..U+FF5E, the full-width forms of ASCII '!'..'~'.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool IsCharDBC(char c)
        {
            return c > 65280 && c < 65375;
        }

        /// <summary>
        /// Opens url with a browser command read from the registry, or with the shell when none is
        /// found.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void OpenUrl(string url)
        {
            if (string.IsNullOrEmpty(url))
                return;

            // Strips matching outer double quotes, turns inner double quotes into %22, and wraps
            // the url in the resource delimiter on both sides.
            url = ResourceHost.ResourceStrings.wwoVwhdm2s(2340) + TrimMatchingQuotes(url, '"').Replace("\"", "%22") + ResourceHost.ResourceStrings.wwoVwhdm2s(2340);

            var value = default(string);

            try
            {
                // First lookup: a value under a current-user key names a ClassesRoot key (plus a
                // suffix), and that key's default value is the command.
                using (RegistryKey registryKey = Registry.CurrentUser.OpenSubKey(ResourceHost.ResourceStrings.wwoVwhdm2s(2346)))
                {
                    if (registryKey != null)
                    {
                        using (RegistryKey registryKey2 = Registry.ClassesRoot.OpenSubKey(
                                                                                           Convert.ToString(registryKey.GetValue(
                                                                                                                                  ResourceHost.ResourceStrings.wwoVwhdm2s(
                                                                                                                                                                           2504))) +
                                                                                           ResourceHost.ResourceStrings.wwoVwhdm2s(2520)))
                        {
                            if (registryKey2 != null)
                            {
                                value = Convert.ToString(registryKey2.GetValue(null));
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any failure is swallowed through the VB runtime error state and value is set to
                // null, so the next lookup runs.
                ProjectData.SetProjectError(ex);
                value = null;
                ProjectData.ClearProjectError();
            }
            // Second and third lookups run only while no command has been found, in a fixed order.
            if (string.IsNullOrEmpty(value))
            {
                try
                {
                    using (RegistryKey key = Registry.ClassesRoot.OpenSubKey(ResourceHost.ResourceStrings.wwoVwhdm2s(2562)))
                    {
                        if (key != null)
                        {
                            value = Convert.ToString(key.GetValue(null));
                        }
                    }
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    value = null;
                    ProjectData.ClearProjectError();
                }
            }

            if (string.IsNullOrEmpty(value))
            {
                try
                {
                    using (RegistryKey key = Registry.CurrentUser.OpenSubKey(ResourceHost.ResourceStrings.wwoVwhdm2s(2612)))
                    {
                        if (key != null)
                        {
                            value = Convert.ToString(key.GetValue(null));
                        }
                    }
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    value = null;
                    ProjectData.ClearProjectError();
                }
            }

            // With no command string, Process.Start gets the url alone and the shell chooses the
            // handler.
            if (string.IsNullOrEmpty(value))
            {
                Process.Start(url);
            }
            else
            {
                // browser[0] is the executable and the remaining args become its parameters.
                var browser = CommandLineToArgs(value);
                if (browser == null || browser.Length == 0)
                {
                    Process.Start(url);
                }
                else
                {
                    // Args after the first are joined back into one parameter string with a
                    // resource separator.
                    var parameter = (string.Join(ResourceHost.ResourceStrings.wwoVwhdm2s(2748), browser.Skip(1).ToArray()));

                    // A placeholder in the parameters is replaced by the url, with the first
                    // placeholder checked before the second. If neither is present, the url is
                    // appended after a separator.
                    if (!parameter.Contains(ResourceHost.ResourceStrings.wwoVwhdm2s(2754)))
                        parameter = (parameter.Contains(ResourceHost.ResourceStrings.wwoVwhdm2s(2766)) ? parameter.Replace(ResourceHost.ResourceStrings.wwoVwhdm2s(2766), url) : parameter + ResourceHost.ResourceStrings.wwoVwhdm2s(2748) + url);
                    else parameter = parameter.Replace(ResourceHost.ResourceStrings.wwoVwhdm2s(2754), url);
                    Process.Start(browser[0], parameter);
                }
            }
        }

        /// <summary>
        /// Builds a character class from the platform's invalid file-name chars, escaped; it is
        /// compiled once on first use.
        /// </summary>
        private static readonly Lazy<Regex> invalidFileNameCharsRegex = new Lazy<Regex>(() => new Regex("[" + Regex.Escape(new string(Path.GetInvalidFileNameChars())) + "]", RegexOptions.Compiled));

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ReplaceInvalidFilenameChars(string txt, string replacement = "")
        {
            return invalidFileNameCharsRegex.Value.Replace(txt, replacement);
        }

        private static readonly Lazy<Regex> invalidPathCharsRegex = new Lazy<Regex>(() => new Regex("[" + Regex.Escape(new string(Path.GetInvalidPathChars())) + "]", RegexOptions.Compiled));

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ReplaceInvalidPathChars(string txt, string replacement = "")
        {
            return invalidPathCharsRegex.Value.Replace(txt, replacement);
        }

        /// <summary>
        /// The pattern joins resource fragments with raw characters 0x0E, 0x1F, 0xD800 and 0xDFFF,
        /// not escapes.
        /// </summary>
        private static readonly Lazy<Regex> invalidXmlCharsRegex = new Lazy<Regex>(() =>
        {
            string[] pattern =
            {
                ResourceHost.ResourceStrings.wwoVwhdm2s(3602),
                ((char) 0x0E).ToString(),
                ResourceHost.ResourceStrings.wwoVwhdm2s(3618),
                ((char) 0x1F).ToString(),
                ((char) 0xD800).ToString(),
                ResourceHost.ResourceStrings.wwoVwhdm2s(3618),
                ((char) 0xDFFF).ToString(),
                ResourceHost.ResourceStrings.wwoVwhdm2s(3624)
            };

            return new Regex(string.Concat(pattern), RegexOptions.Compiled);
        });

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ReplaceInvalidXmlChars(string txt, string replacement = "")
        {
            return invalidXmlCharsRegex.Value.Replace(txt, replacement);
        }

        private static readonly Lazy<Regex> endWordRegex = new Lazy<Regex>(() => new Regex(ResourceHost.ResourceStrings.wwoVwhdm2s(3652), RegexOptions.Compiled));

        /// <summary>
        /// Returns null for null or empty input, so callers must check. Each char that matches the
        /// predicate ends a piece and is dropped. n matches give n+1 pieces, so "a,,b" on ',' gives
        /// a, empty and b, and a trailing match gives a trailing empty piece.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<string> Split(string str, Func<char, bool> predicate)
        {
            if (string.IsNullOrEmpty(str))
                return null;

            var result = new List<string>();
            int beginIndex = 0;
            int currentIndex = 0;

            while (true)
            {
                // The loop body runs at least once, so index 0 always exists here because the
                // string is non-empty.
                if (predicate(str[currentIndex]))
                {
                    result.Add(str.Substring(beginIndex, currentIndex - beginIndex));
                    beginIndex = currentIndex + 1;
                }

                currentIndex++;

                if (currentIndex >= str.Length)
                    break;
            }

            result.Add(str.Substring(beginIndex));
            return result;
        }

        private static readonly Lazy<Regex> startWordRegex = new Lazy<Regex>(() => new Regex(ResourceHost.ResourceStrings.wwoVwhdm2s(3634), RegexOptions.Compiled));

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string SplitWord(string str)
        {
            // Returns empty for null or empty input, and the input unchanged if any char is above
            // 127. Otherwise each uppercase char starts a new piece (the first char always does)
            // and the pieces are joined with a separator: GetHTTPValue gives Get, H, T, T, P and
            // Value.
            return string.IsNullOrEmpty(str) ? string.Empty : (str.Any(c => c > sbyte.MaxValue) ? str : (string.Join(ResourceHost.ResourceStrings.wwoVwhdm2s(2748), str.Aggregate(new string[0], (strings, c) => strings.Length == 0 || char.IsUpper(c) ? strings.Concat(new[] {c.ToString()}).ToArray() : strings.Take(strings.Length - 1).Concat(new[] {strings[strings.Length - 1] + c}).ToArray()))));
        }

        /// <summary>
        /// Maps U+3000 to a space and U+FF01..U+FF5E down by 65248 to ASCII 33..126, leaving other
        /// chars as they are. A null input throws on ToCharArray.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ToDBC(string input)
        {
            var c = input.ToCharArray();

            for (int i = 0; i < c.Length; i++)
            {
                if (c[i] == 12288)
                {
                    c[i] = ' ';
                }
                else if (c[i] > 65280 && c[i] < 65375)
                {
                    c[i] = (char) (c[i] - 65248);
                }
            }

            return new string(c);
        }

        /// <summary>
        /// The inverse of ToDBC: a space becomes U+3000 and ASCII 33..126 move up by 65248 into the
        /// full-width block. A null input throws.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ToSBC(string input)
        {
            var c = input.ToCharArray();
            for (int i = 0, c_count = c.Length; i <= c_count - 1; i++)
            {
                if (c[i] == ' ')
                {
                    c[i] = '\u3000';
                }
                else if (c[i] > 32 && c[i] < 127)
                {
                    c[i] = (char) (c[i] + 65248);
                }
            }
            return new string(c);
        }

        /// <summary>
        /// Null or empty gives an empty string. A single char is returned as is. Quotes are removed
        /// only when both ends match, so "\"\"" gives an empty string and x"y" stays unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string TrimMatchingQuotes(string str, char quote = '"')
        {
            if (string.IsNullOrEmpty(str))
                return string.Empty;

            if (str.Length < 2 || str[0] != quote || str[str.Length - 1] != quote)
                return str;

            return str.Substring(1, str.Length - 2);
        }
    }
}
