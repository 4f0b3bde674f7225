namespace Nova.Evaluate.Expressions
{
    /// <summary>
    /// Interface for a complete expression containing the expression which shall be evaluated and its
    /// representation for a display purposes
    /// </summary>
    public interface IExpression
    {
        /// <summary>
        /// Gets the represantation of the complete expression
        /// </summary>
        string DisplayExpression { get; }

        /// <summary>
        /// Gets the representation of the complete expression which shall be evaluated
        /// </summary>
        string EvaluationExpression { get; }
    }
}
