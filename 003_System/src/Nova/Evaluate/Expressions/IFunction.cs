namespace Nova.Evaluate.Expressions
{
    /// <summary>
    /// Interface for representing a function
    /// </summary>
    public interface IFunction : IExpressionPart
    {
        /// <summary>
        /// Gets a description for the function
        /// </summary>
        string Description { get; }
    }
}
