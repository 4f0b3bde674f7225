namespace Nova.Evaluate.Expressions
{
    /// <summary>
    /// Interface for representing a parameter
    /// </summary>
    public interface IParameter : IExpressionPart
    {
        /// <summary>
        /// Gets or sets the value of the parameter
        /// </summary>
        object Value { get; set; }
    }
}
