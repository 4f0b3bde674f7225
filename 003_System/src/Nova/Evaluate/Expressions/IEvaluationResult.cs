/*
 * Read-only view of an evaluation outcome, covariant in its result type.
 */
using System;

namespace Nova.Evaluate.Expressions
{
    public interface IEvaluationResult<out TResult>
    {
        bool IsSuccessful { get; }

        Exception Exception { get; }

        TResult Result { get; }
    }
}
