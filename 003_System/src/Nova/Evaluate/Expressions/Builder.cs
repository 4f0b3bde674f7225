using PELNOVAN.Tools.Extensions;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace Nova.Evaluate.Expressions
{
    /// <summary>
    /// Class to build up an <see cref="IExpression" /> using the separate <see cref="IExpressionPart" /> within the specified order
    /// </summary>
    public class Builder
    {
        private readonly List<IExpressionPart> _parts;

        public int Count => _parts.Count;

        /// <summary>
        /// Initializes a new instance of the <see cref="Builder" /> class
        /// </summary>
        public Builder()
        {
            _parts = new List<IExpressionPart>();
        }

        /// <summary>
        /// Add an <see cref="IExpressionPart" /> instance to the <see cref="Builder" />
        /// </summary>
        /// <param name="part">an instance that implements the interface <see cref="IExpressionPart" /></param>
        /// <exception cref="ArgumentNullException"></exception>
        /// <returns>
        /// <see langword="true" /> if the <see cref="IExpressionPart" /> is added; <see langword="false" />
        /// if the expression part can not be added to the <see cref="Builder" />. In that case the
        /// method <see cref="CanAddPart" /> should be first called to check this.
        /// </returns>
        public bool AddPart(IExpressionPart part)
        {
            // Null parts are rejected before ordering is checked.
            part.Check4ArgumentNull(nameof(part));

            if (!CanAddPart(part))
                return false;

            _parts.Add(part);

            return true;
        }

        /// <summary>
        /// checks whether an <see cref="IExpressionPart" /> instance can be added to the <see cref="Builder" /> instance
        /// </summary>
        /// <returns>
        /// Returns <see langword="true" /> if the instance can be added to the <see cref="Builder" />, otherwise
        /// <see langword="false" />.
        /// </returns>
        public bool CanAddPart(IExpressionPart part)
        {
            // The rule only looks at the last part, so the sequence is a chain: start or operator,
            // then parameter or function; a function must be followed by a parameter; a parameter
            // by an operator.
            IExpressionPart lastPart = _parts.LastOrDefault();

            switch (lastPart)
            {
                case null:
                case IOperator _:
                    return part is IParameter or IFunction;

                case IParameter _:
                    return part is IOperator;

                case IFunction _:
                    return part is IParameter;
            }

            // Reached only for a part type outside the three known interfaces.
            throw new InvalidOperationException("Unknown type of IExpressionPart: " + lastPart.GetType());
        }

        /// <summary>
        /// Clears the <see cref="Builder" />
        /// </summary>
        public void Clear()
        {
            _parts.Clear();
        }

        /// <summary>
        /// Creates an <see cref="IExpression" /> instance from the <see cref="IExpressionPart" /> instances
        /// </summary>
        /// <returns>new <see cref="IExpression" /> instance</returns>
        public IExpression GetExpression()
        {
            // Display form first, evaluation form second, matching the constructor order of
            // Expression.
            return new Entities.Expression(GetExpression(true), GetExpression(false));
        }

        /// <summary>
        /// Returns a <see cref="string" /> that represents the current <see cref="object" />.
        /// </summary>
        /// <returns>
        /// A <see cref="string" /> that represents the current <see cref="object" />.
        /// </returns>
        public override string ToString() => GetExpression(display: false);

        #region Helper

        private string GetExpression(bool display)
        {
            StringBuilder sb = new();

            // Parts are walked in order; a function consumes the parameter after it, so the index
            // may advance by two in one pass.
            for (int i = 0; i < _parts.Count; i++)
            {
                bool isLast = (i == _parts.Count - 1);
                bool isPreLast = (i == _parts.Count - 2);

                IExpressionPart part = _parts[i];
                IExpressionPart nextPart = isLast ? null : _parts[i + 1];

                (bool nextEvaluated, string expression) = GetExpressionPart(part, nextPart, display);

                // Skips the parameter already rendered inside the function's parentheses so it is
                // not emitted a second time.
                if (nextEvaluated) i++;

                sb.Append(expression);

                if (isLast) continue;
                // A space separates rendered parts, except after the final one; when a function
                // swallowed the last parameter no trailing space is added. Example: Sqrt, x, +, y
                // renders "Sqrt(x) + y".
                if (!isPreLast || !nextEvaluated)
                    sb.Append(" ");
            }

            return sb.ToString();
        }

        private (bool nextEvaluated, string expression) GetExpressionPart(IExpressionPart part, IExpressionPart nextPart, bool display)
        {
            switch (part)
            {
                case IParameter parameter:
                    // Display uses the parameter name, evaluation uses its expression value.
                    return (false, display ? parameter.Name : parameter.ExpressionValue);

                case IOperator op:
                    return (false, op.ExpressionValue);

                case IFunction function:
                    StringBuilder _expression = new(function.ExpressionValue);
                    _expression.Append("(");
                    // Display form pads the argument with spaces, e.g. "Sqrt( x )"; the evaluation
                    // form stays "Sqrt(x)".
                    if (display)
                        _expression.Append(" ");

                    // A function built last with no following parameter gets null here, which
                    // falls through to the unknown-type exception.
                    _expression.Append(GetExpressionPart(nextPart, null, display).expression);
                    if (display)
                        _expression.Append(" ");

                    _expression.Append(")");

                    return (true, _expression.ToString());
            }

            throw new InvalidOperationException("Unknown type of IExpressionPart: " + part.GetType());
        }

        #endregion Helper
    }
}
