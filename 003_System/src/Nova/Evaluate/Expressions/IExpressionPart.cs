namespace Nova.Evaluate.Expressions
{
    /// <summary>
    /// Interface for an expression part which can be used by the <see cref="Builder" /> class
    /// </summary>
    public interface IExpressionPart
    {
        /// <summary>
        /// Gets the displayed name
        /// </summary>
        string Name { get; }

        /// <summary>
        /// Gets the value which is used within the expression
        /// </summary>
        string ExpressionValue { get; }
    }
}
