namespace Nova.Evaluate.Expressions.Entities
{
    /// <summary>
    /// Class that represents an expression and its display representation.
    /// It is used as a return type of the <see cref="Builder.GetExpression" /> method
    /// </summary>
    internal class Expression : IExpression
    {
        #region Properties

        public string DisplayExpression { get; }

        public string EvaluationExpression { get; }

        #endregion Properties

        #region Constructors

        /// <summary>
        /// Display form first, evaluation form second; Builder.GetExpression passes them in this
        /// order.
        /// </summary>
        public Expression(string displayExpression, string evaluationExpression)
        {
            DisplayExpression = displayExpression;

            EvaluationExpression = evaluationExpression;
        }

        #endregion Constructors
    }
}
