using System;
using System.Linq.Expressions;
using System.Reflection;
using System.Runtime.CompilerServices;

using Microsoft.VisualBasic;

namespace PublicUntility.Extension
{
    /// <summary>
    /// Extension methods for expressions.
    /// </summary>
   [global::Microsoft.VisualBasic.CompilerServices.StandardModule]
    public static class ExpressionExt
    {
        /// <summary>
        /// Extracts the property.
        /// </summary>
        /// <typeparam name="TDelegate">
        /// The type of the delegate.
        /// </typeparam>
        /// <param name="propertyExpression">
        /// The property expression.
        /// </param>
        /// <returns>
        /// The <see cref="PropertyInfo"/>.
        /// </returns>
        [MethodImpl(MethodImplOptions.NoInlining)]
        public static PropertyInfo ExtractProperty<TDelegate>(Expression<TDelegate> propertyExpression)
        {
            // The exception names "prop", not this method's parameter name.
            if (propertyExpression == null)
            {
                throw new ArgumentNullException("prop");
            }


            // Only a direct member access such as x => x.Name passes; a value-type property boxed
            // to object arrives wrapped in a Convert node and fails here.
            var memberExpr = propertyExpression.Body as MemberExpression;
            // Method calls, constants and nested conversions are rejected.
            if (memberExpr == null)
            {
                throw new ArgumentException("prop", "prop");
            }

            // A field access is also a MemberExpression, so this cast rejects fields.
            var propInfo = memberExpr.Member as PropertyInfo;
            if (propInfo == null)
            {
                throw new ArgumentException("prop", "prop");
            }

            // The member comes from the lambda body, so for an inherited property it may carry the
            // declaring type.
            return propInfo;
        }
        /// <summary>
        /// Extracts the name of the property.
        /// </summary>
        /// <typeparam name="TDelegate">The type of the delegate.</typeparam>
        /// <param name="propertyExpression">The property expression.</param>
        /// <returns>The <see cref="System.String"/>.</returns>
        [MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
        public static string ExtractPropertyName<TDelegate>(this Expression<TDelegate> propertyExpression)
        {
            // This throws before returning, so a null result should not reach the next check.
            var propInfo = ExtractProperty(propertyExpression);
            if (propInfo == null)
            {
                throw new ArgumentException("prop", "prop");
            }

            // Write-only properties are rejected; a private getter is enough.
            if (propInfo.GetGetMethod(nonPublic: true) == null)
            {
                throw new ArgumentException("prop", "prop");
            }

            // Gives a name that follows renames, for property-change notifications.
            return propInfo.Name;
        }
    }
}
