namespace Nova.Evaluate.Expressions
{
    /// <summary>
    /// Interface for representing an operator
    /// </summary>
    public interface IOperator : IExpressionPart
    {
        /// <summary>
        /// Gets a description for the operator
        /// </summary>
        string Description { get; }
    }
}
