/*
 * Builds, once per constructor, a compiled delegate that creates instances from an object array,
 * so later calls skip reflection invoke. The constructor compiles an expression tree, and Invoke
 * and the interface method both call that delegate.
 */
using System;
using System.Linq.Expressions;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Collections.Generic;

namespace PublicUntility.FastReflection
{
    public class ConstructorInvoker : IConstructorInvoker
    {
        private readonly Func<object[], object> invoker;

        /// <summary>
        /// The delegate is built only from the constructor argument, so setting this property later
        /// does not change what Invoke creates.
        /// </summary>
        public ConstructorInfo ConstructorInfo { [MethodImpl(MethodImplOptions.NoInlining)] get; [MethodImpl(MethodImplOptions.NoInlining)] set; }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public ConstructorInvoker(ConstructorInfo constructorInfo)
        {
            ConstructorInfo = constructorInfo;
            invoker = CreateInvoker(constructorInfo);
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        object IConstructorInvoker.Invoke(params object[] parameters)
        {
            return Invoke(parameters);
        }

        /// <summary>
        /// The lambda reads parameters[i] for each constructor parameter, converts it to that
        /// parameter's type, calls new, and boxes the result as object.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining)]
        private Func<object[], object> CreateInvoker(ConstructorInfo constructorInfo)
        {
            var parameter = Expression.Parameter(typeof(object[]), ResourceHost.ResourceStrings.wwoVwhdm2s(2774));
            var expressions = new List<Expression>();
            var parameterInfos = constructorInfo.GetParameters();

            for (var i = 0; i < parameterInfos.Length; i++)
            {
                // Too few array elements throw IndexOutOfRangeException, and extra ones are
                // ignored. A wrong element type throws InvalidCastException, and null for a
                // value-type parameter throws NullReferenceException.
                var expression1 = Expression.Convert(Expression.ArrayIndex(parameter, Expression.Constant(i))
                                                     , parameterInfos[i]
                                                         .ParameterType);

                expressions.Add(expression1);
            }

            Expression body = Expression.Convert(Expression.New(constructorInfo, expressions)
                                                 , typeof(object));

            return Expression.Lambda<Func<object[], object>>(body, new[] {parameter})
                             .Compile();
        }

        [MethodImpl(MethodImplOptions.NoInlining)]
        public object Invoke(params object[] parameters)
        {
            return invoker(parameters);
        }
    }
}
