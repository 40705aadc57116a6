/*
 * Bundles stateless numeric helpers: splitting and packing 16- and 32-bit parts of integers and
 * pointers, range tests and clamping over IComparable<T>, nullable min/max, decimal digit counts,
 * hex digits, mapping between Windows code pages and RTF character-set bytes, file size text, and
 * graphics-unit-to-pixel factors. The IntPtr overloads convert their argument and delegate to the
 * int or long versions. The Signed variants reuse the unsigned extractors before reinterpreting
 * the bits. MakeWParam routes through MakeLParam to MakeInt, so all three pack the same way. File
 * sizes flow from ToFileSizeFormat(size), which picks a unit, through the two-argument overload,
 * which gets the number from ToFileSizeFormatWithoutUnit and appends a per-second unit suffix.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace PublicUntility.Extension
{
    /// <summary>
    ///     数学扩展函数模块
    /// </summary>
    public static class MathExt
    {
        public static readonly Func<IEnumerable<int>, IEnumerable<int>> QSort;

        /// <summary>
        ///     取低位单词
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int LoWord(int n)
        {
            // Keeps bits 0–15 as a non-negative value; for example 0x12345678 gives 0x5678, and -1
            // gives 65535.
            return n & 65535;
        }

        /// <summary>
        ///     取低位单词
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int LoWord(IntPtr n)
        {
            // The checked narrowing throws OverflowException when the pointer value does not fit
            // in an int, which can happen in 64-bit processes; the other IntPtr word overloads use
            // the same cast.
            return LoWord(checked((int) (long) n));
        }

        /// <summary>
        ///     取高位单词
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int HiWord(int n)
        {
            // The right shift of an int is arithmetic, so the mask clears the copied sign bits:
            // 0x12345678 gives 0x1234, and -1 gives 65535 rather than -1.
            return (n >> 16) & 65535;
        }

        /// <summary>
        ///     取高位单词
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int HiWord(IntPtr n)
        {
            // Uses the same checked narrowing as the LoWord pointer overload, so only pointer
            // values within the int range are accepted.
            return HiWord(checked((int) (long) n));
        }

        /// <summary>
        ///     取低位双字
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int LoDWord(long n)
        {
            // The mask keeps bits 0–31, and the int cast reinterprets them, so the result is
            // negative when bit 31 is set: 0x1_FFFFFFFF gives -1 in the default unchecked context.
            return (int) (n & (long) uint.MaxValue);
        }

        /// <summary>
        ///     取低位双字
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int LoDWord(IntPtr n)
        {
            // Widens the pointer to long without narrowing, so unlike the word overloads this
            // accepts full 64-bit values.
            return LoDWord((long) n);
        }

        /// <summary>
        ///     取高位双字
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int HiDWord(long n)
        {
            // Shifting right by 32 and then masking keeps the upper half: 0x123456789ABCDEF0 gives
            // 0x12345678.
            return (int) ((n >> 32) & (long) uint.MaxValue);
        }

        /// <summary>
        ///     取高位双字
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int HiDWord(IntPtr n)
        {
            // Widens to long like the LoDWord pointer overload, so no overflow check applies.
            return HiDWord((long) n);
        }

        /// <summary>
        ///     取低位单词 (有符号)
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int SignedLoWord(int n)
        {
            // LoWord yields 0–65535, and the short cast sign-extends bit 15: 0x0000FFFF gives -1,
            // while 0x00007FFF stays 32767.
            return unchecked((short) LoWord(n));
        }

        /// <summary>
        ///     取低位单词 (有符号)
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int SignedLoWord(IntPtr n)
        {
            // Narrows with the same checked cast as the unsigned overloads, so pointers outside
            // the int range throw.
            return SignedLoWord(checked((int) (long) n));
        }

        /// <summary>
        ///     取高位单词 (有符号)
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int SignedHiWord(int n)
        {
            // HiWord already masks to 16 bits, so the short cast restores the sign: 0xFFFE0000
            // gives 65534 from HiWord and then -2.
            return unchecked((short) HiWord(n));
        }

        /// <summary>
        ///     取高位单词 (有符号)
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int SignedHiWord(IntPtr n)
        {
            // Converts with the checked int cast and then takes the sign-restoring path of the int
            // overload.
            return SignedHiWord(checked((int) (long) n));
        }

        /// <summary>
        ///     取低位双字 (有符号)
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int SignedLoDWord(long n)
        {
            // LoDWord already returns the 32 bits as a signed int, so this result is identical to
            // LoDWord.
            return LoDWord(n);
        }

        /// <summary>
        ///     取低位双字 (有符号)
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int SignedLoDWord(IntPtr n)
        {
            return SignedLoDWord((long) n);
        }

        /// <summary>
        ///     取高位双字 (有符号)
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int SignedHiDWord(long n)
        {
            // Identical to HiDWord for the same reason: the int return type already carries bit 63
            // as its sign.
            return HiDWord(n);
        }

        /// <summary>
        ///     取高位双字 (有符号)
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int SignedHiDWord(IntPtr n)
        {
            return SignedHiDWord((long) n);
        }

        /// <summary>
        ///     合并两个单词到一个双字
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static long MakeLong(int low, int high)
        {
            // The expression low & uint.MaxValue is computed as long, which drops the sign
            // extension of a negative low so it cannot overwrite the high half: low -1 with high 1
            // gives 0x1_FFFFFFFF. LoDWord and HiDWord split the result back.
            return ((long) high << 32) | (low & uint.MaxValue);
        }

        /// <summary>
        ///     合并两个单词到一个整数
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int MakeInt(int low, int high)
        {
            // Bits of high above 15 are shifted out, while low is masked to 16 bits: low 0x5678
            // with high 0x1234 gives 0x12345678, which LoWord and HiWord split back.
            return (high << 16) | (low & 65535);
        }

        /// <summary>
        ///     合并两个单词到一个短整数
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int MakeShort(int low, int high)
        {
            // Both arguments must fit in a short, or the checked casts throw OverflowException.
            // The code shifts high left by 8 bits, cuts it to 16 bits with sign extension, and
            // then combines it with the low byte of low. For example, low 0x34 with high 0x12
            // gives 0x1234, while high 0x80 gives -32768. Bits of low above 7 are discarded.
            return unchecked((short) (checked((short) high) << 8)) | (checked((short) low) & 255);
        }

        /// <summary>
        ///     合并两个短整数到 WParam
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IntPtr MakeWParam(int low, int high)
        {
            // Packs exactly like MakeLParam, through MakeInt.
            return MakeLParam(low, high);
        }

        /// <summary>
        ///     合并两个短整数到 LParam
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IntPtr MakeLParam(int low, int high)
        {
            // Converting the packed int to IntPtr sign-extends it in 64-bit processes, so a high
            // word with bit 15 set yields a negative pointer value.
            return (IntPtr) MakeInt(low, high);
        }

        /// <summary>
        ///     比较两个浮点数是否近似相等
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool ApproxEquals(float value1, float value2)
        {
            // 相等
            if (value1.Equals(value2)) return true;

            // 其中一个为无限/NaN
            if (float.IsInfinity(value1) || float.IsNaN(value1) || float.IsInfinity(value2) ||
                float.IsNaN(value2)) return false;

            // 差值小于等于最小值
            return Math.Abs(value1 - value2) <=
                   1.1920928955078125E-07 * (Math.Abs(value1) + Math.Abs(value2) + 10d);
        }

        /// <summary>
        ///     比较两个浮点数是否近似相等
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool ApproxEquals(double value1, double value2)
        {
            // 相等
            if (value1.Equals(value2)) return true;

            // 其中一个为无限/NaN
            if (double.IsInfinity(value1) || double.IsNaN(value1) || double.IsInfinity(value2) ||
                double.IsNaN(value2)) return false;

            // 差值小于等于最小值
            return Math.Abs(value1 - value2) <=
                   2.220446049250313E-16 * (Math.Abs(value1) + Math.Abs(value2) + 10d);
        }

        /// <summary>
        ///     将 value 限定在 value1 ~ value2 的闭区间内
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T Clamp<T>(this T value, T value1, T value2) where T : IComparable<T>
        {
            // When value1 is the larger limit, the bounds are swapped, so the order of the two
            // limits does not matter: 15.Clamp(10, 0) and 15.Clamp(0, 10) both give 10. A value
            // already inside the range is returned unchanged.
            return value1.CompareTo(value2) > 0
                ? (value2.CompareTo(value) > 0 ? value2 : (value.CompareTo(value1) <= 0 ? value : value1))
                : (value1.CompareTo(value) > 0 ? value1 : (value.CompareTo(value2) <= 0 ? value : value2));
        }

        /// <summary>
        ///     判断 value 在不在 value1 ~ value2 的闭区间内
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool IsClamp<T>(this T value, T value1, T value2) where T : IComparable<T>
        {
            // Both ends are included, and either argument order works: 5.IsClamp(10, 0) and
            // 10.IsClamp(0, 10) are true, while 11.IsClamp(0, 10) is false.
            return value1.CompareTo(value2) > 0
                ? !(value1.CompareTo(value) < 0) && value.CompareTo(value2) >= 0
                : !(value2.CompareTo(value) < 0) && value.CompareTo(value1) >= 0;
        }

        /// <summary>
        ///     判断 value 在不在 value1 ~ value2 的开区间内
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool IsClampNeq<T>(this T value, T value1, T value2) where T : IComparable<T>
        {
            // Both ends are excluded in either order: 0.IsClampNeq(0, 10) is false, while
            // 1.IsClampNeq(10, 0) is true.
            return value1.CompareTo(value2) > 0
                ? !(value1.CompareTo(value) <= 0) && value.CompareTo(value2) > 0
                : !(value2.CompareTo(value) <= 0) && value.CompareTo(value1) > 0;
        }

        /// <summary>
        ///     判断 value 在不在 value1 ~ value2 的左开右闭区间内
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool IsClampNeqL<T>(T value, T value1, T value2) where T : IComparable<T>
        {
            // Tracing both branches shows that the value1 end is always excluded and the value2
            // end always included, whichever limit is smaller. So IsClampNeqL(0, 0, 10) is false,
            // IsClampNeqL(10, 0, 10) is true, and IsClampNeqL(0, 10, 0) is true. Unlike the
            // methods above, this is not an extension method.
            return value1.CompareTo(value2) <= 0
                ? !(value2.CompareTo(value) < 0) && value.CompareTo(value1) > 0
                : !(value1.CompareTo(value) <= 0) && value.CompareTo(value2) >= 0;
        }

        /// <summary>
        ///     判断 value 在不在 value1 ~ value2 的左闭右开区间内
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static bool IsClampNeqR<T>(T value, T value1, T value2) where T : IComparable<T>
        {
            // Mirrors IsClampNeqL: the value1 end is always included and the value2 end always
            // excluded. So IsClampNeqR(0, 0, 10) is true, IsClampNeqR(10, 0, 10) is false, and
            // IsClampNeqR(10, 10, 0) is true.
            return value1.CompareTo(value2) > 0
                ? !(value1.CompareTo(value) < 0) && value.CompareTo(value2) > 0
                : !(value2.CompareTo(value) <= 0) && value.CompareTo(value1) >= 0;
        }

        /// <summary>
        ///     比较两个值，返回较大值
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int? Max(int? value1, int? value2)
        {
            // A missing value is ignored rather than propagated, so Max(null, 3) is 3, and only
            // two nulls give null.
            if (!value1.HasValue) return value2;
            if (!value2.HasValue) return value1;
            return Math.Max(value1.Value, value2.Value);
        }

        /// <summary>
        ///     比较两个值，返回较大值
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static double? Max(double? value1, double? value2)
        {
            // Applies the same null rule as the int overload; with two values, Math.Max returns
            // NaN if either is NaN.
            if (!value1.HasValue) return value2;
            if (!value2.HasValue) return value1;
            return Math.Max(value1.Value, value2.Value);
        }

        /// <summary>
        ///     比较两个值，返回较小值
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int? Min(int? value1, int? value2)
        {
            // Mirrors Max: Min(null, 3) is 3, and Min(null, null) is null.
            if (!value1.HasValue) return value2;
            if (!value2.HasValue) return value1;
            return Math.Min(value1.Value, value2.Value);
        }

        /// <summary>
        ///     比较两个值，返回较小值
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static double? Min(double? value1, double? value2)
        {
            // Applies the same null handling; Math.Min likewise returns NaN if either operand is
            // NaN.
            if (!value1.HasValue) return value2;
            if (!value2.HasValue) return value1;
            return Math.Min(value1.Value, value2.Value);
        }

        /// <summary>
        ///     整数值
        /// </summary>
        /// <param name="value">需要计算长度的整数.</param>
        /// <returns>整数长度</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int IntLength(long value)
        {
            // Counts decimal digits with a comparison tree split at 10^5, 10^10 and 10^15 instead
            // of dividing: 12345 passes the first test and ends at 5. Every negative value is
            // below 10 and returns 1. Values from 10^18 up to long.MaxValue reach the decimal
            // comparison. The ulong cast there is checked, but the value is positive at that
            // point, and because long.MaxValue is below 10^19 these values return 19.
            return value < 100000L
                ? (value < 10L ? 1 : (value < 100L ? 2 : (value < 1000L ? 3 : (value < 10000L ? 4 : 5))))
                : (value < 10000000000L
                    ? (value < 1000000L
                        ? 6
                        : (value < 10000000L
                            ? 7
                            : (value < 100000000L ? 8 : (value < 1000000000L ? 9 : 10))))
                    : (value < 1000000000000000L
                        ? (value < 100000000000L
                            ? 11
                            : (value < 1000000000000L
                                ? 12
                                : (value < 10000000000000L
                                    ? 13
                                    : (value < 100000000000000L ? 14 : 15))))
                        : (value < 10000000000000000L
                            ? 16
                            : (value < 100000000000000000L
                                ? 17
                                : (value < 1000000000000000000L
                                    ? 18
                                    : (decimal.Compare(new decimal(checked((ulong) value)),
                                        10000000000000000000m) < 0
                                        ? 19
                                        : 20))))));
        }

        /// <summary>
        ///     转换成十六进制
        /// </summary>
        /// <param name="value">需要转换的整数.</param>
        /// <returns>十六进制字符</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static char IntToHex(int value)
        {
            // Maps 0–9 to '0'–'9' by adding 48, and 10–15 to lowercase 'a'–'f' by subtracting 10
            // and adding 97: 11 gives 98, which is 'b'.
            return value <= 9 ? Strings.ChrW(checked(value + 48)) : Strings.ChrW(checked(value - 10 + 97));
        }

        /// <summary>
        ///     用于将文字转换为 RTF 格式文字时指定 ISO 字符集.
        /// </summary>
        /// <param name="codePage">Windows 代码页编号.</param>
        /// <returns>ISO 字符集</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static byte ToCharSet(int codePage)
        {
            // Thirteen code pages have a charset byte, and each pair here is the exact reverse of
            // a case in ToCodePage: 936 maps to 134, and ToCodePage(134) gives 936 back.
            switch (codePage)
            {
                case 874:
                    return 222;

                case 932:
                    return 128;

                case 936:
                    return 134;

                case 949:
                    return 129;

                case 950:
                    return 136;

                case 1250:
                    return 238;

                case 1251:
                    return 204;

                case 1252:
                    return 0;

                case 1253:
                    return 161;

                case 1254:
                    return 162;

                case 1255:
                    return 177;

                case 1256:
                    return 178;

                case 1257:
                    return 186;

                default:
                    // Any other code page, including 0 and negatives, yields 1, which ToCodePage
                    // does not list and maps to -1, so a round trip does not restore such pages.
                    return 1;
            }
        }

        /// <summary>
        ///     用于将 RTF 格式文字转换为普通文字时恢复最初的编码.
        /// </summary>
        /// <param name="charSet">RTF 格式文字的字符集.</param>
        /// <returns>默认 Windows 代码页编号</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static int ToCodePage(byte charSet)
        {
            // Inverts ToCharSet over the same thirteen pairs.
            switch (charSet)
            {
                case 0:
                    return 1252;

                case 128:
                    return 932;

                case 129:
                    return 949;

                case 134:
                    return 936;

                case 136:
                    return 950;

                case 161:
                    return 1253;

                case 162:
                    return 1254;

                case 177:
                    return 1255;

                case 178:
                    return 1256;

                case 186:
                    return 1257;

                case 204:
                    return 1251;

                case 222:
                    return 874;

                case 238:
                    return 1250;

                default:
                    // Any byte not listed, including the 1 that ToCharSet returns by default,
                    // gives -1.
                    return -1;
            }
        }

        /// <summary>
        /// Each member's value is the number of times ToFileSizeFormatWithoutUnit divides the byte
        /// count by 1024. B and Bytes share 0, so both format as plain bytes.
        /// </summary>
        public enum FormatFileSizeUnit
        {
            /// <summary>
            ///     指定文件大小的单位为 B.
            /// </summary>
            B = 0,

            /// <summary>
            ///     指定文件大小的单位为 B.
            /// </summary>
            Bytes = 0,

            /// <summary>
            ///     指定文件大小的单位为 KB.
            /// </summary>
            KB = 1,

            /// <summary>
            ///     指定文件大小的单位为 MB.
            /// </summary>
            MB = 2,

            /// <summary>
            ///     指定文件大小的单位为 GB.
            /// </summary>
            GB = 3,

            /// <summary>
            ///     指定文件大小的单位为 TB.
            /// </summary>
            TB = 4,

            /// <summary>
            ///     指定文件大小的单位为 PB.
            /// </summary>
            PB = 5,

            /// <summary>
            ///     指定文件大小的单位为 EB.
            /// </summary>
            EB = 6,

            /// <summary>
            ///     指定文件大小的单位为 ZB.
            /// </summary>
            ZB = 7,

            /// <summary>
            ///     指定文件大小的单位为 YB.
            /// </summary>
            YB = 8
        }

        /// <summary>
        ///     将文件大小按照 B/s KB/s MB/s GB/s TB/s PB/s EB/s ZB/s YB/s 的格式输出.文件大小单位为 B，除以 1024 增加单位.
        /// </summary>
        /// <param name="size">文件大小，单位为 B</param>
        /// <param name="unit">需要格式化为的文件大小的单位.</param>
        /// <returns>格式化后的 文件大小</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ToFileSizeFormat(long size, FormatFileSizeUnit unit)
        {
            // The numeric part is produced first and the suffix is picked by the same unit, so the
            // number and the label always match: 2048 with KB gives "2.00 KB/s" under a culture
            // with two default decimals.
            string result = ToFileSizeFormatWithoutUnit(size, unit);
            switch (unit)
            {
                case FormatFileSizeUnit.KB:
                    result += " KB/s";
                    break;

                case FormatFileSizeUnit.MB:
                    result += " MB/s";
                    break;

                case FormatFileSizeUnit.GB:
                    result += " GB/s";
                    break;

                case FormatFileSizeUnit.TB:
                    result += " TB/s";
                    break;

                case FormatFileSizeUnit.PB:
                    result += " PB/s";
                    break;

                case FormatFileSizeUnit.EB:
                    result += " EB/s";
                    break;

                case FormatFileSizeUnit.ZB:
                    result += " ZB/s";
                    break;

                case FormatFileSizeUnit.YB:
                    result += " YB/s";
                    break;

                // B, Bytes and any undefined enum value fall through to the byte suffix, which
                // matches the unscaled number from the default branch of
                // ToFileSizeFormatWithoutUnit.
                default:
                    result += " B/s";
                    break;
            }
            return result;
        }

        /// <summary>
        ///     将文件大小按照 B KB MB GB TB PB EB ZB YB 的格式输出.文件大小单位为 B，除以 1024 增加单位.
        /// </summary>
        /// <param name="size">文件大小，单位为 B</param>
        /// <returns>格式化后的 文件大小</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ToFileSizeFormat(long size)
        {
            // Thresholds step by 1000 and are compared as doubles, while the chosen unit divides
            // by 1024, so sizes just past a threshold show below 1: 999 gives "999 B/s", and 1000
            // gives "0.98 KB/s".
            if (size < 1000.0)
                return ToFileSizeFormat(size, FormatFileSizeUnit.B);
            if (size < 1000.0 * 1000)
                return ToFileSizeFormat(size, FormatFileSizeUnit.KB);
            if (size < 1000.0 * 1000 * 1000)
                return ToFileSizeFormat(size, FormatFileSizeUnit.MB);
            if (size < 1000.0 * 1000 * 1000 * 1000)
                return ToFileSizeFormat(size, FormatFileSizeUnit.GB);
            if (size < 1000.0 * 1000 * 1000 * 1000 * 1000)
                return ToFileSizeFormat(size, FormatFileSizeUnit.TB);
            if (size < 1000.0 * 1000 * 1000 * 1000 * 1000 * 1000)
                return ToFileSizeFormat(size, FormatFileSizeUnit.PB);
            if (size < 1000.0 * 1000 * 1000 * 1000 * 1000 * 1000 * 1000)
                return ToFileSizeFormat(size, FormatFileSizeUnit.EB);
            if (size < 1000.0 * 1000 * 1000 * 1000 * 1000 * 1000 * 1000 * 1000)
                return ToFileSizeFormat(size, FormatFileSizeUnit.ZB);
            // Sizes at or above 1000^8 fall through to YB.
            return ToFileSizeFormat(size, FormatFileSizeUnit.YB);
        }

        /// <summary>
        ///     将文件大小按照 B KB MB GB TB PB EB ZB YB 的格式输出.文件大小单位为 B，除以 1024 增加单位.其它时候不建议使用此方法，以 ToFileSizeFormat 代替.
        /// </summary>
        /// <param name="size">文件大小，单位为 B</param>
        /// <param name="unit">需要格式化为的文件大小的单位.</param>
        /// <returns>格式化后的 文件大小</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ToFileSizeFormatWithoutUnit(long size, FormatFileSizeUnit unit)
        {
            // Each case divides by 1024 raised to the enum value, in double arithmetic. It then
            // formats with "f", which uses the current culture's default number of decimals: 1536
            // with KB gives 1.5, shown as "1.50" under a two-decimal culture.
            switch (unit)
            {
                case FormatFileSizeUnit.KB:
                {
                    double nSize = size / 1024.0;
                    return string.Format("{0:f}", nSize);
                }

                case FormatFileSizeUnit.MB:
                {
                    double nSize = size / (1024.0 * 1024);
                    return string.Format("{0:f}", nSize);
                }

                case FormatFileSizeUnit.GB:
                {
                    double nSize = size / (1024.0 * 1024 * 1024);
                    return string.Format("{0:f}", nSize);
                }

                case FormatFileSizeUnit.TB:
                {
                    double nSize = size / (1024.0 * 1024 * 1024 * 1024);
                    return string.Format("{0:f}", nSize);
                }

                case FormatFileSizeUnit.PB:
                {
                    double nSize = size / (1024.0 * 1024 * 1024 * 1024 * 1024);
                    return string.Format("{0:f}", nSize);
                }

                case FormatFileSizeUnit.EB:
                {
                    double nSize = size / (1024.0 * 1024 * 1024 * 1024 * 1024 * 1024);
                    return string.Format("{0:f}", nSize);
                }

                case FormatFileSizeUnit.ZB:
                {
                    double nSize = size / (1024.0 * 1024 * 1024 * 1024 * 1024 * 1024 * 1024);
                    return string.Format("{0:f}", nSize);
                }

                case FormatFileSizeUnit.YB:
                {
                    double nSize = size / (1024.0 * 1024 * 1024 * 1024 * 1024 * 1024 * 1024 * 1024);
                    return string.Format("{0:f}", nSize);
                }

                default:
                    // The byte case prints the integer as it is, with no decimals: 1536 gives
                    // "1536".
                    return string.Format("{0}", size);
            }
        }

        /// <summary>
        ///     指定的图形单位转换为像素时所要乘的系数.
        /// </summary>
        /// <param name="graphicsUnit">当转换为像素时的图形单位.</param>
        /// <returns>指定的图形单位转换为像素时所要乘的系数</returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static PointF UnitToPixelFactors(GraphicsUnit graphicsUnit)
        {
            // Each factor is the DPI divided by that unit's count per inch, read per axis from
            // DpiEx. At 96 DPI, a millimeter gives 96 / 25.4 ≈ 3.78 pixels and a point gives 96 /
            // 72 ≈ 1.33. Inch uses the DPI directly, and Pixel is fixed at 1.
            switch (graphicsUnit)
            {
                case GraphicsUnit.Inch:
                    return new PointF(DpiEx.DpiX, DpiEx.DpiY);

                case GraphicsUnit.Document:
                    return new PointF(DpiEx.DpiX / 300f, DpiEx.DpiY / 300f);

                case GraphicsUnit.Millimeter:
                    return new PointF(DpiEx.DpiX / 25.4f, DpiEx.DpiY / 25.4f);

                case GraphicsUnit.Display:
                    return new PointF(DpiEx.DpiX / 75f, DpiEx.DpiY / 75f);

                case GraphicsUnit.Pixel:
                    return new PointF(1f, 1f);

                case GraphicsUnit.Point:
                    return new PointF(DpiEx.DpiX / 72f, DpiEx.DpiY / 72f);
            }
            // GraphicsUnit.World, the only member without a case, and any undefined value get the
            // identity factor, the same as Pixel.
            return new PointF(1f, 1f);
        }
    }
}
