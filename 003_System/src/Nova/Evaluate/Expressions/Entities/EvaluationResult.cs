/*
 * Holds the outcome of one evaluation: either a result with IsSuccessful set to true, or a
 * non-null exception with IsSuccessful left false.
 */
using Nova.Evaluate.Expressions;
using PELNOVAN.Tools.Extensions;
using System;

namespace Nova.Evaluate.Expressions.Entities
{
    public class EvaluationResult<TResult> : IEvaluationResult<TResult>
    {
        public bool IsSuccessful { get; }

        public Exception Exception { get; }

        public TResult Result { get; }

        public EvaluationResult(TResult result)
        {
            Result = result;
            IsSuccessful = true;
        }

        /// <summary>
        /// Result keeps its default value on this path, so callers must check IsSuccessful before
        /// reading it.
        /// </summary>
        public EvaluationResult(Exception exception)
        {
            exception.Check4ArgumentNull(nameof(exception));

            Exception = exception;
            IsSuccessful = false;
        }
    }
}
