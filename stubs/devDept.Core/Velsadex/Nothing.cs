// Stand-in value for the results of the missing renderer and CAD-kernel members whose type the
// callers never fix (they pass them on or test them): it does nothing. Any member, call, index or
// operator on it gives it back again, a test of it is false, and it converts to the default of the
// type asked for (an empty array or sequence for collections, null for other reference types).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Dynamic;
using System.Linq.Expressions;

#if TEIGHA_STAND_IN
// The Teigha stand-in compiles its own copy, kept internal so that callers see only one Nothing.
internal sealed class Nothing : DynamicObject
#else
public sealed class Nothing : DynamicObject
#endif
{
    public static readonly dynamic Value = new Nothing();

    private Nothing() { }

    public override bool TryConvert(ConvertBinder binder, out object result)
    {
        result = DefaultOf(binder.Type);
        return true;
    }

    private static object DefaultOf(Type type)
    {
        if (type.IsValueType)
            return Activator.CreateInstance(type);
        if (type.IsArray)
            return Array.CreateInstance(type.GetElementType(), 0);
        if (type.IsGenericType && type.IsInterface && type.GetGenericArguments().Length == 1
            && typeof(IEnumerable<>).MakeGenericType(type.GetGenericArguments()[0]).IsAssignableFrom(Array.CreateInstance(type.GetGenericArguments()[0], 0).GetType()))
            return Array.CreateInstance(type.GetGenericArguments()[0], 0);
        if (type == typeof(IEnumerable) || type == typeof(ICollection) || type == typeof(IList))
            return new object[0];
        return null;
    }

    public override bool TryGetMember(GetMemberBinder binder, out object result) { result = this; return true; }
    public override bool TrySetMember(SetMemberBinder binder, object value) { return true; }
    public override bool TryInvokeMember(InvokeMemberBinder binder, object[] args, out object result) { result = this; return true; }
    public override bool TryInvoke(InvokeBinder binder, object[] args, out object result) { result = this; return true; }
    public override bool TryGetIndex(GetIndexBinder binder, object[] indexes, out object result) { result = this; return true; }
    public override bool TrySetIndex(SetIndexBinder binder, object[] indexes, object value) { return true; }
    public override bool TryBinaryOperation(BinaryOperationBinder binder, object arg, out object result)
    {
        switch (binder.Operation)
        {
            case ExpressionType.Equal: result = arg == null || arg is Nothing; return true;
            case ExpressionType.NotEqual: result = !(arg == null || arg is Nothing); return true;
            case ExpressionType.LessThan:
            case ExpressionType.LessThanOrEqual:
            case ExpressionType.GreaterThan:
            case ExpressionType.GreaterThanOrEqual: result = false; return true;
            default: result = this; return true;
        }
    }
    public override bool TryUnaryOperation(UnaryOperationBinder binder, out object result)
    {
        if (binder.Operation == ExpressionType.IsTrue) { result = false; return true; }
        if (binder.Operation == ExpressionType.IsFalse) { result = true; return true; }
        if (binder.Operation == ExpressionType.Not) { result = true; return true; }
        result = this;
        return true;
    }
    public override string ToString() { return string.Empty; }
}
