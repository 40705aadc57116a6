/*
 * Wraps a PropertyInfo in an accessor that reads through a compiled expression-tree delegate and
 * writes through a MethodInvoker built on the property's setter. Both are created once in the
 * constructor. If the property has no getter or no setter, that side stays null and the matching
 * call throws NotSupportedException. PropertyAccessorCache builds accessors through the Create
 * hook of its FastReflectionCache base, while PropertyAccessorFactory builds a new one on each
 * call.
 */
using System;
using System.Diagnostics;
using System.Linq.Expressions;
using System.Reflection;
using System.Runtime.CompilerServices;

namespace PublicUntility.FastReflection
{
    public class PropertyAccessor : IPropertyAccessor
    {
        /// <summary>
        /// Null when the property cannot be read; otherwise it takes the instance as object and
        /// returns the property value boxed as object.
        /// </summary>
        private Func<object, object> mFn_getter;
        private MethodInvoker mFn_setter;

        public PropertyInfo PropertyInfo { [DebuggerHidden] [MethodImpl(MethodImplOptions.NoInlining)] get; [DebuggerHidden] [MethodImpl(MethodImplOptions.NoInlining)] set; }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public PropertyAccessor(PropertyInfo propertyInfo)
        {
            this.PropertyInfo = propertyInfo;

            this.CreateGetter(propertyInfo);
            this.CreateSetter(propertyInfo);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        object IPropertyAccessor.GetValue(object instance)
        {
            return this.GetValue(instance);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        void IPropertyAccessor.SetValue(object instance, object value)
        {
            this.SetValue(instance, value);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public object GetValue(object o)
        {
            // A null getter means CanRead was false when the accessor was built.
            if (mFn_getter == null) { throw new NotSupportedException(); }

            return mFn_getter(o);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void CreateGetter(PropertyInfo p_propertyInfo)
        {
            if (p_propertyInfo.CanRead == false) { return; }

            var targetType = typeof(object);
            var param = Expression.Parameter(typeof(object), "param");
            Expression body = null;

            // Passing true also finds non-public getters.
            var getter = p_propertyInfo.GetGetMethod(true);
            // A static getter needs no instance, so objectType and body stay null,
            // Expression.Property with a null instance builds a static access, and the param
            // argument is ignored.
            var objectType = (getter.IsStatic == false) ? p_propertyInfo.ReflectedType : null;

            if (objectType != null)
            {
                // Casts the object argument to the reflected type so the property can be read from
                // it; an instance of the wrong type fails at this cast when the delegate runs.
                body = Expression.Convert(param, objectType);
            }

            // The outer Convert to object boxes value types, e.g. an int property holding 5
            // returns a boxed 5.
            mFn_getter = (
                Expression.Lambda<Func<object, object>>(
                    body: Expression.Convert(
                        expression: Expression.Property(
                            expression: body,
                            property: p_propertyInfo
                        ),
                        type: targetType
                    ),
                    parameters: new[] { param })
                ).Compile();
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        private void CreateSetter(PropertyInfo p_propertyInfo)
        {
            if (p_propertyInfo.CanWrite == false) { return; }

            mFn_setter = new MethodInvoker(
                methodInfo: p_propertyInfo.GetSetMethod(nonPublic: true)
            );
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public void SetValue(object o, object value)
        {
            if (mFn_setter == null) { throw new NotSupportedException(); }

            // The value is wrapped in a one-element argument array, matching the setter's single
            // parameter.
            mFn_setter.Invoke(o, new[] { value });
        }
    }

    public class PropertyAccessorCache : FastReflectionCache<PropertyInfo, IPropertyAccessor>
    {
        [MethodImpl(MethodImplOptions.NoInlining)]
        protected override IPropertyAccessor Create(PropertyInfo key)
        {
            return new PropertyAccessor(key);
        }
    }

    public class PropertyAccessorFactory : IFastReflectionFactory<PropertyInfo, IPropertyAccessor>
    {
        [DebuggerHidden]
        [MethodImpl(MethodImplOptions.NoInlining)]
        IPropertyAccessor IFastReflectionFactory<PropertyInfo, IPropertyAccessor>.Create(PropertyInfo key)
        {
            return this.Create(key);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public IPropertyAccessor Create(PropertyInfo key)
        {
            // Builds a new accessor and recompiles the getter on every call; this factory keeps
            // nothing.
            return new PropertyAccessor(key);
        }
    }
}
