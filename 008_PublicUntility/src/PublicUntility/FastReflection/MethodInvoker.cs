/*
 * Builds an expression tree for one MethodInfo and compiles it once into a delegate that takes an
 * object target and an object array, so later calls skip reflection.
 */
using System;
using System.Linq;
using System.Linq.Expressions;
using System.Reflection;

namespace PublicUntility.FastReflection
{
    /// <summary>
    /// Compiles a method call into a delegate once; a void method returns null.
    /// </summary>
    public class MethodInvoker
    {
        private readonly Func<object, object[], object> invoker;

        public MethodInvoker(MethodInfo methodInfo)
        {
            var instance = Expression.Parameter(typeof(object), "instance");
            var parameters = Expression.Parameter(typeof(object[]), "parameters");
            // Each argument is parameters[i] cast to the declared parameter type, so a wrong type
            // throws a cast error and a short array throws an index error.
            var arguments = methodInfo.GetParameters().Select((p, i) =>
                Expression.Convert(Expression.ArrayIndex(parameters, Expression.Constant(i)), p.ParameterType));
            // Static methods get no target, so the instance argument is ignored for them.
            var target = methodInfo.IsStatic ? null : Expression.Convert(instance, methodInfo.ReflectedType);
            Expression call = Expression.Call(target, methodInfo, arguments);
            Expression body = methodInfo.ReturnType == typeof(void)
                ? (Expression)Expression.Block(call, Expression.Constant(null))
                : Expression.Convert(call, typeof(object));
            invoker = Expression.Lambda<Func<object, object[], object>>(body, instance, parameters).Compile();
        }

        public object Invoke(object instance, params object[] parameters)
        {
            return invoker(instance, parameters);
        }
    }
}
