// A stand-in for the vendor's helpers in Apowersoft.Infrastructure.Extension, written from their
// callers (004 ShadowWindow, which imports the type and calls GetName unqualified).
using System;
using System.Linq.Expressions;

namespace Apowersoft.Infrastructure
{
    public static class Extension
    {
        /// <summary>The name of the member a lambda reads, e.g. () => Thickness gives "Thickness".</summary>
        public static string GetName<T>(Expression<Func<T>> propertyExpression)
        {
            var body = propertyExpression.Body;
            if (body is UnaryExpression unary)
                body = unary.Operand;
            if (body is MemberExpression member)
                return member.Member.Name;
            throw new ArgumentException("propertyExpression must read a member.", nameof(propertyExpression));
        }
    }
}
