namespace System.Runtime.CompilerServices
{
#pragma warning disable
    /// <summary>
    /// Internal copy for targets whose framework does not supply this attribute; the parameter
    /// receives the source text of the named argument.
    /// </summary>
    [AttributeUsage(AttributeTargets.Parameter, AllowMultiple = false, Inherited = false)]
    internal sealed class CallerArgumentExpressionAttribute : Attribute
    {
        public CallerArgumentExpressionAttribute(string parameterName) => ParameterName = parameterName;

        public string ParameterName { get; }
    }
}
