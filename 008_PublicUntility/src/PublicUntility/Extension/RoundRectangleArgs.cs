/*
 * Holds the drawing options for a rounded rectangle, and a set of reflection helpers that are
 * independent of those options and share no state with them. RoundRectangleArgs is a plain
 * settings bag. Each property reads and writes one private field without checks. The constructor
 * sets both scale factors to 1, and every other field keeps its type default. In RuntimeExt, the
 * typed overloads forward straight to FieldInfo, PropertyInfo, ConstructorInfo or MethodInfo and
 * let exceptions propagate. The name-based Invoke* helpers look members up by name among public
 * and non-public members and turn any failure into a null result.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using CustTypes;
using Microsoft.CSharp.RuntimeBinder;
using System.Runtime.CompilerServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace PublicUntility.Extension
{
	/// <summary>
	/// Carries options only and performs no drawing itself. Brushes and pens are kept by reference
	/// and never disposed here, so the caller keeps ownership of them.
	/// </summary>
	public class RoundRectangleArgs
	{
		/// <summary>
		/// Never hides every backing field from debugger variable windows, so only the matching
		/// public properties appear while inspecting an instance.
		/// </summary>
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Brush backgroundBrush;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Pen borderPen;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private ArcRadiusF cornerRadius;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private bool drawBackground;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private bool drawBorder;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private bool drawInnerBorder;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private bool drawShadow;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Pen innerBorderPen;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private float radiusFactor;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private RectangleF rectangle;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private float scaleX;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private float scaleY;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Color shadowColorInner;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Color shadowColorOuter;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private float shadowWidth;

		public Brush BackgroundBrush
		{
			// NoInlining stops the JIT from inlining these accessors, so each get or set remains a
			// real call frame.
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return backgroundBrush;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				backgroundBrush = value;
			}
		}


		public Pen BorderPen
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return borderPen;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				borderPen = value;
			}
		}


		/// <summary>
		/// CornerRadius and RadiusFactor are stored separately, and setting one never updates the
		/// other.
		/// </summary>
		public ArcRadiusF CornerRadius
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return cornerRadius;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				cornerRadius = value;
			}
		}


		public bool DrawBackground
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return drawBackground;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				drawBackground = value;
			}
		}


		public bool DrawBorder
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return drawBorder;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				drawBorder = value;
			}
		}


		public bool DrawInnerBorder
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return drawInnerBorder;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				drawInnerBorder = value;
			}
		}


		public bool DrawShadow
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return drawShadow;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				drawShadow = value;
			}
		}


		public Pen InnerBorderPen
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return innerBorderPen;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				innerBorderPen = value;
			}
		}


		/// <summary>
		/// No range check is made, so zero or negative factors are stored exactly as given.
		/// </summary>
		public float RadiusFactor
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return radiusFactor;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				radiusFactor = value;
			}
		}


		/// <summary>
		/// RectangleF is a struct, so the getter returns a copy; to change the area, assign a whole
		/// new RectangleF.
		/// </summary>
		public RectangleF Rectangle
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return rectangle;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				rectangle = value;
			}
		}


		/// <summary>
		/// Starts at 1 from the constructor; a value of 0 or below is accepted unchanged.
		/// </summary>
		public float ScaleX
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return scaleX;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				scaleX = value;
			}
		}

		public float ScaleY
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return scaleY;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				scaleY = value;
			}
		}

		/// <summary>
		/// Until assigned, both shadow colors hold default(Color), which is Color.Empty.
		/// </summary>
		public Color ShadowColorInner
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return shadowColorInner;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				shadowColorInner = value;
			}
		}


		public Color ShadowColorOuter
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return shadowColorOuter;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				shadowColorOuter = value;
			}
		}


		/// <summary>
		/// Defaults to 0 until set, because the constructor leaves it untouched.
		/// </summary>
		public float ShadowWidth
		{
			[MethodImpl(MethodImplOptions.NoInlining)]
			get
			{
				return shadowWidth;
			}
			[MethodImpl(MethodImplOptions.NoInlining)]
			set
			{
				shadowWidth = value;
			}
		}


		/// <summary>
		/// Only the scale factors get non-default starting values; the order of the two assignments
		/// does not matter.
		/// </summary>
		[MethodImpl(MethodImplOptions.NoInlining)]
		public RoundRectangleArgs()
		{
			ScaleY = 1f;
			ScaleX = 1f;
		}

	}

/// <summary>
/// StandardModule marks the class as a Visual Basic module, so VB callers can use its members
/// without the class name.
/// </summary>
[Microsoft.VisualBasic.CompilerServices.StandardModule]
public static class RuntimeExt
{
    /// <summary>
    /// The instance parameter defaults to null, which fits static fields; an instance field read
    /// with a null instance throws, and nothing here catches it.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object GetValue(System.Reflection.FieldInfo info, object instance = null)
    {

        return info.GetValue(instance);

    }

    /// <summary>
    /// The params index stays empty for ordinary properties and carries the arguments for indexers.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object GetValue(System.Reflection.PropertyInfo info, object instance, params object[] index)
    {

        return info.GetValue(instance, index);

    }

    /// <summary>
    /// Runs the constructor and returns the newly created object; any exception passes through to
    /// the caller.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object Invoke(System.Reflection.ConstructorInfo info, params object[] parameters)
    {

        return info.Invoke(parameters);

    }

    /// <summary>
    /// Pass null as instance for a static method; return values come back boxed, and null for void
    /// methods.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object Invoke(System.Reflection.MethodInfo info, object instance, params object[] parameters)
    {

        return info.Invoke(instance, parameters);

    }

    /// <summary>
    /// Looks the field up on the runtime type of target, not its declared type. A missing field, a
    /// null target or a type mismatch all return null, so a null result cannot be told apart from a
    /// field that holds null.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object InvokeGetField(string methodName, object target, params object[] args)
    {
        object functionReturnValue = default(object);
        try
        {
            System.Type type = target.GetType();
            functionReturnValue = type.InvokeMember(methodName, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.GetField, null, target, args);
        }
        catch (Exception ex)
        {
            // The caught exception is recorded in the VB Err state and then cleared, so Err is
            // empty again when the method returns.
            ProjectData.SetProjectError(ex);
            functionReturnValue = null;
            ProjectData.ClearProjectError();
        }
        return functionReturnValue;

    }

    /// <summary>
    /// args become indexer arguments; for a plain property pass none, or the lookup fails and null
    /// is returned.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object InvokeGetProperty(string methodName, object target, params object[] args)
    {
        object functionReturnValue = default(object);
        try
        {
            System.Type type = target.GetType();
            functionReturnValue = type.InvokeMember(methodName, System.Reflection.BindingFlags.GetProperty | System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic, null, target, args);
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            functionReturnValue = null;
            ProjectData.ClearProjectError();
        }
        return functionReturnValue;

    }

    /// <summary>
    /// args choose the overload by count and type. For example, passing one int picks an overload
    /// taking one int-compatible parameter. A missing or ambiguous match, and any exception thrown
    /// inside the called method, all end in null.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object InvokeMethod(string methodName, object target, params object[] args)
    {
        object functionReturnValue = default(object);
        try
        {
            System.Type type = target.GetType();
            functionReturnValue = type.InvokeMember(methodName, System.Reflection.BindingFlags.InvokeMethod | System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic, null, target, args);
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            functionReturnValue = null;
            ProjectData.ClearProjectError();
        }
        return functionReturnValue;

    }

    /// <summary>
    /// InvokeMember receives a null target because static fields belong to the type; a null
    /// targetType throws inside the try and yields null.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object InvokeStaticGetField(string methodName, System.Type targetType, params object[] args)
    {
        object functionReturnValue = default(object);
        try
        {
            functionReturnValue = targetType.InvokeMember(methodName, System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.GetField, null, null, args);
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            functionReturnValue = null;
            ProjectData.ClearProjectError();
        }
        return functionReturnValue;

    }

    /// <summary>
    /// The this modifier on methodName lets callers write
    /// "Name".InvokeStaticGetProperty(typeof(T)), since the class is a static top-level class.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object InvokeStaticGetProperty(this string methodName, System.Type targetType, params object[] args)
    {
        object functionReturnValue = default(object);
        try
        {
            functionReturnValue = targetType.InvokeMember(methodName, System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.GetProperty, null, null, args);
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            functionReturnValue = null;
            ProjectData.ClearProjectError();
        }
        return functionReturnValue;

    }

    /// <summary>
    /// Matches static methods of any visibility; failures, including exceptions from the called
    /// method, return null.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static object InvokeStaticMethod(string methodName, System.Type targetType, params object[] args)
    {
        object functionReturnValue = default(object);
        try
        {
            functionReturnValue = targetType.InvokeMember(methodName, System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.InvokeMethod, null, null, args);
        }
        catch (Exception ex)
        {
            ProjectData.SetProjectError(ex);
            functionReturnValue = null;
            ProjectData.ClearProjectError();
        }
        return functionReturnValue;

    }

    /// <summary>
    /// Unlike the Invoke* helpers, it catches nothing, so a wrong instance or a value of the wrong
    /// type throws at the caller.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static void SetValue(System.Reflection.FieldInfo info, object instance, object value)
    {

        info.SetValue(instance, value);

    }

    /// <summary>
    /// index is empty for ordinary properties; for indexers it must match the indexer's parameters,
    /// or PropertyInfo.SetValue throws.
    /// </summary>
    [MethodImpl(MethodImplOptions.NoInlining)]
    public static void SetValue(System.Reflection.PropertyInfo info, object instance, object value, params object[] index)
    {

        info.SetValue(instance, value, index);

    }
}


}
