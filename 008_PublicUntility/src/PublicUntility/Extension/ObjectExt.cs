/*
 * Static helpers for reflection, value conversion, color strings, bitmaps, deep cloning and COM
 * release. They keep no shared state, and no call order is required. Several build on each other:
 * CastTo sends IConvertible values to ConvertTo, the generic CreateInstance calls the Type
 * overload, IfDefaultThen calls IfThen, and the ToEnum overload with a default wraps the throwing
 * one. The ARGB and ABGR parsers share one parse path and differ only in swapping the red and blue
 * channels.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Linq;
using System.Linq.Expressions;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.Serialization.Formatters.Binary;
using System.Runtime.Serialization;
using PublicUntility;

namespace PublicUntility.Extension
{
    public static class ObjectExt
    {
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void AddValue<T>(SerializationInfo info, Expression<Func<T>> propertyExpression)
        {
            // The expression is compiled and invoked on every call, so its body runs here to
            // produce the value, keyed by the name the helper extracts.
            info.AddValue(ExpressionExt.ExtractPropertyName<Func<T>>(propertyExpression), propertyExpression.Compile()());
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string AllToString(object @object)
        {
            // Indexers are excluded because GetValue with an empty index array would throw for
            // them.
            var properties = @object.GetType().GetProperties().Where(info => info.GetIndexParameters().Length == 0).ToArray();
            var fields = @object.GetType().GetFields();

            // The width covers both lists so every name pads to one column; the length checks
            // avoid Max throwing on an empty list.
            var longestPropertyOrProperty =
                Math.Max(properties.Length > 0 ? properties.Max(info => info.Name.Length) : 0,
                         fields.Length > 0 ? fields.Max(info => info.Name.Length) : 0);

            // With a longest name of 5, each name pads with dots to 29 characters, so "Name" is
            // followed by 25 dots and then its value.
            var lines = properties.Select(info => $"{info.Name.PadRight(longestPropertyOrProperty + 24, '.')}{info.GetValue(@object, new object[0])}")
                .Concat(fields.Select(info => $"{info.Name.PadRight(longestPropertyOrProperty + 24, '.')}{info.GetValue(@object)}"));

            // Sorting whole lines case-insensitively interleaves properties and fields by name; a
            // null argument throws at GetType.
            return string.Join(Environment.NewLine, lines.OrderBy(s => s, StringComparer.OrdinalIgnoreCase).ToArray());
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static IEnumerable<T> CastEachTo<T>(IEnumerable obj, T sample)
        {
            // The sample only lets the compiler infer T; Cast checks each element when enumerated,
            // not here.
            return obj.Cast<T>();
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T CastTo<T>(object obj, T sample)
        {
            // Non-convertible values take a plain cast; strings and primitives go through
            // ConvertTo, so "12" with sample 0 becomes 12.
            return !(obj is IConvertible) ? (T)obj : ConvertTo<T>(obj as IConvertible);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T ConvertTo<T>(IConvertible convertibleValue)
        {
            if (convertibleValue == null)
                return default(T);

            // Non-generic targets go straight to Convert.ChangeType, which throws on unsupported
            // conversions or bad formats.
            if (!typeof(T).IsGenericType)
                return (T)Convert.ChangeType(convertibleValue, typeof(T));

            // The only generic target accepted is Nullable<T>.
            if (typeof(T).GetGenericTypeDefinition() != typeof(Nullable<>))
                throw new InvalidCastException(
                    $"Cannot convert value \"{convertibleValue.GetType().FullName}\" to type \"{typeof(T).FullName}\"");

            // For int? and "5", the value converts to the underlying int 5 and is then cast to
            // int?.
            return
                (T)Convert.ChangeType(convertibleValue, Nullable.GetUnderlyingType(typeof(T)));
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Image CreateImage(Color background, int width = 16, int height = 16)
        {
            return CreateImage(background, new Size(width, height));
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Image CreateImage(Color background, Size size, Color border = default(Color), int thickness = 0)
        {
            // The caller owns the returned Bitmap and must dispose it.
            var img = new Bitmap(size.Width, size.Height);
            using (var g = Graphics.FromImage(img))
            {
                g.Clear(background);

                // default(Color) is Empty, so the default arguments skip the border, as do a
                // transparent color and a thickness of zero or less.
                if (!border.IsEmpty && (border.A > 0) && (thickness > 0))
                {
                    g.SmoothingMode = SmoothingMode.AntiAlias;
                    // The pen is centered on the outline of the full image rectangle, so part of
                    // each stroke falls outside the bitmap and is clipped.
                    g.PixelOffsetMode = PixelOffsetMode.Half;

                    using (var pen = new Pen(border, thickness))
                        g.DrawRectangle(pen, new Rectangle(Point.Empty, img.Size));
                }
            }

            return img;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T CreateInstance<T>(params object[] parameters)
        {
            // The cast through object lets a generic T take the result; a null result for a
            // value-type T fails at this unboxing.
            return (T)(object)CreateInstance(typeof(T), parameters);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static object CreateInstance(this Type type, params object[] parameters)
        {
            if (type == null)
                return null;

            // A call with a single null argument binds null to the array, and this turns it into a
            // parameterless call.
            parameters = parameters ?? new object[0];

            try
            {
                // First stage: exact match on the runtime argument types. A null argument is
                // matched as object, which usually misses typed parameters and falls through.
                var ctor1 = type.GetConstructor(BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, Type.DefaultBinder, parameters.Select(o => o != null ? o.GetType() : typeof(object))
                                                                                                                                          .ToArray(), null);

                // Lookup or constructor exceptions are swallowed so the fallback stages still run.
                if (ctor1 != null)
                    return ctor1.Invoke(parameters);
            }
            catch (Exception)
            {
            }

            try
            {
                var ctor2 = type.GetConstructors(BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance)
                                .Where(ctor => string.Equals(ctor.Name, ".ctor", StringComparison.OrdinalIgnoreCase))
                                .ToArray();

                // Second stage: a constructor with the same argument count, given the arguments
                // unchanged; a throwing constructor maps to null.
                var result = ctor2.Where(ctor => ctor.GetParameters().Length == parameters.Length)
                                  .Select(ctor =>
                                          {
                                              try
                                              {
                                                  return ctor.Invoke(parameters);
                                              }
                                              catch (Exception)
                                              {
                                                  return null;
                                              }
                                          })
                                  .FirstOrDefault();

                if (result == null)
                {
                    // Third stage: constructors of other arity receive an all-null array of their
                    // own length, e.g. {null, null} for (int, string); reflection passes defaults
                    // for value-type parameters.
                    result = ctor2.Where(ctor => ctor.GetParameters().Length != parameters.Length)
                                  .Select(ctor =>
                                          {
                                              try
                                              {
                                                  return ctor.Invoke(new object[ctor.GetParameters().Length]);
                                              }
                                              catch (Exception)
                                              {
                                                  return null;
                                              }
                                          })
                                  .FirstOrDefault();

                    if (result == null)
                        return null;
                }
                return result;
            }
            catch (Exception)
            {
                // Any failure yields null instead of an exception.
                return null;
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T DeepClone<T>(T @object)
        {
            if (ReferenceEquals(@object, null))
                return default (T);

            // The check uses the static type T, not the runtime type; non-serializable members
            // still make Serialize throw.
            if (!typeof(T).IsSerializable)
                throw new ArgumentException("The type must be serializable.", nameof(@object));

            try
            {
                using (Stream objectStream = new MemoryStream())
                {
                    var formatter = new BinaryFormatter();
                    // ReSharper disable once AssignNullToNotNullAttribute
                    formatter.Serialize(objectStream, @object);
                    // Serializing leaves the stream at its end, so it must be rewound before
                    // reading back.
                    objectStream.Position = 0;
                    return (T)formatter.Deserialize(objectStream);
                }
            }
            catch (Exception ex)
            {
                Debug.WriteLine(ex);
                // Logs, then rethrows with the original stack.
                throw;
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Color FromAbgrString(string strColor, string prefix = @"&H")
        {
            if (string.IsNullOrWhiteSpace(strColor))
                return Color.Empty;

            try
            {
                // TrimStart removes any leading characters from the prefix set, not the prefix as
                // a string. "&H0000FF" becomes "#0000FF", read as R=0, G=0, B=FF.
                var color = ColorTranslator.FromHtml(@"#" + strColor.Trim().TrimStart(prefix.ToCharArray()).Trim());
                // Swapping B and R turns that example into red, matching the ABGR order.
                return Color.FromArgb(color.A, color.B, color.G, color.R);
            }
            catch (Exception ex)
            {
                // Unparseable input is logged and yields Color.Empty, as blank input does.
                Debug.WriteLine(ex);
                return Color.Empty;
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static Color FromArgbString(string strColor, string prefix = @"#")
        {
            if (string.IsNullOrWhiteSpace(strColor))
                return Color.Empty;

            try
            {
                return ColorTranslator.FromHtml(@"#" + strColor.Trim().TrimStart(prefix.ToCharArray()).Trim());
            }
            catch (Exception ex)
            {
                Debug.WriteLine(ex);
                return Color.Empty;
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T IfDefaultThen<T>(T obj, T valueIfDefault)
        {
            // Equals boxes both values, so IfDefaultThen(0, 5) gives 5, while "" stays "" because
            // only null is the default for strings.
            return IfThen(obj, Equals(obj, default(T)), valueIfDefault);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T IfDefaultThen<T>(T obj, T valueIfDefault, T valueIfNotDefault)
        {
            // obj only selects the branch; the result is always one of the two supplied values.
            return IfThen(obj, Equals(obj, default(T)), valueIfDefault, valueIfNotDefault);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T IfThen<T>(T obj, bool isTrue, T valueIfTrue)
        {
            return !isTrue ? obj : valueIfTrue;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T IfThen<T>(T obj, bool isTrue, T valueIfTrue, T valueIfFalse)
        {
            return !isTrue ? valueIfFalse : valueIfTrue;
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static void ReleaseComObject(object comObj)
        {
            // A sequence is not released itself; only each non-null COM element inside it is
            // released.
            if (!(comObj is IEnumerable<object>))
            {
                if ((comObj != null) && Marshal.IsComObject(comObj))
                {
                    Marshal.ReleaseComObject(comObj);
                }
            }
            else
            {
                IEnumerableExt.ForEach((comObj as IEnumerable<object>).Where(obj => obj != null && Marshal.IsComObject(obj)), obj => Marshal.ReleaseComObject(obj));
            }
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ToAbgrString(Color color, string prefix = @"&H")
        {
            // Color.Red formats as "&HFF0000FF" here and as "#FFFF0000" in ToArgbString.
            return $@"{prefix}{color.A:X2}{color.B:X2}{color.G:X2}{color.R:X2}";
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static string ToArgbString(Color color, string prefix = @"#")
        {
            return $"{prefix}{color.A:X2}{color.R:X2}{color.G:X2}{color.B:X2}";
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T ToEnum<T>(string obj)
        {
            // Enum.Parse is case-sensitive and throws on null, an unknown name, or a T that is not
            // an enum; numeric strings parse even when the number is not defined.
            return (T)Enum.Parse(typeof(T), obj);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public static T ToEnum<T>(string obj, T defaultValue)
        {
            try
            {
                // Any parse failure returns defaultValue after logging.
                return ToEnum<T>(obj);
            }
            catch (Exception ex)
            {
                Debug.WriteLine(ex);
                return defaultValue;
            }
        }
    }
}
