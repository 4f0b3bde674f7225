/*
 * Compiles and evaluates Flee expression strings to TValue, and caches each result by its
 * expression text. Callers set Expression, may rewrite it with Replace, add variables via
 * Variables or ImportVariables, and then call Evaluate. The shared ExpressionContext and the cache
 * live until Reset, which swaps in a fresh context and empties the cache. Any failure inside
 * Evaluate is logged and returned as a failed result instead of being thrown.
 */
using Flee.PublicTypes;
using NLog;
using Nova.Evaluate.Expressions.Entities;
using PELNOVAN.Tools.Extensions;
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using static System.String;

namespace Nova.Evaluate.Expressions
{
    /// <summary>
    /// Simple (thread-safe) wrapper for FLEE expression parser and evaluator
    /// </summary>
    /// <typeparam name="TValue">result type of the evaluation</typeparam>
    public class Evaluator<TValue>
    {
        #region Fields

        private static readonly string ValueTypeName = typeof(TValue).Name;

        private static readonly Logger Logger = LogManager.GetCurrentClassLogger();

        /// <summary>
        /// Replaced by Reset, so collections read earlier through the properties below belong to
        /// the discarded context.
        /// </summary>
        private ExpressionContext _context;

        /// <summary>
        /// Keyed by the exact expression text, so repeating a string returns the stored value
        /// without recompiling until Reset clears it.
        /// </summary>
        private readonly ConcurrentDictionary<string, TValue> _evaluationResults;

        #endregion Fields

        #region Properties

        public string Expression { get; set; }


        public ExpressionOptions Options { get => _context.Options; }

        public ExpressionImports Imports { get => _context.Imports; }

        public VariableCollection Variables { get => _context.Variables; }

        public Flee.CalcEngine.PublicTypes.CalculationEngine CalculationEngine { get => _context.CalculationEngine; }

        public ExpressionParserOptions ParserOptions { get => _context.ParserOptions; }

        #endregion Properties

        #region Constructors

        public Evaluator()
        {
            _context = GetNewContext();
            _evaluationResults = new ConcurrentDictionary<string, TValue>();
        }

        #endregion Constructors

        #region Public methods

        public virtual void Replace(in IDictionary<string, string> replacements)
        {
            replacements.Check4ArgumentNull(nameof(replacements));

            if (IsNullOrEmpty(Expression))
                return;

            // Replacements run one after another on the updated text, so order matters: "a+b" with
            // a→b then b→2 becomes "2+2".
            foreach (var replace in replacements)
            {
                Expression = Expression?.Replace(replace.Key, replace.Value);
            }
        }

        public virtual IEvaluationResult<TValue> Evaluate()
        {
            try
            {
                // A null Expression makes GetOrAdd throw ArgumentNullException, which the catch
                // turns into a failed result. If compilation throws, nothing is cached, so the
                // next call tries again.
                var result = _evaluationResults
                    .GetOrAdd(Expression, GetEvaluatedResult);

                Logger.Trace("Erfolgreiche Evaluation des generischen (TValue: [{0}]) Ausdrucks [{1}]", ValueTypeName, Expression);

                return new EvaluationResult<TValue>(result);
            }
            catch (Exception exception)
            {
                Logger.Warn(exception, "Fehlgeschlagene Evaluation des generischen (TValue: [{0}]) Ausdrucks [{1}]", ValueTypeName, Expression);

                return new EvaluationResult<TValue>(exception);
            }
        }

        /// <summary>
        /// Reset the evaluator and all expressions and variables stored within
        /// This will clear all stored variables, expressions and cached expression results
        /// </summary>
        public virtual void Reset()
        {
            // A fresh context drops all variables and imports added since construction.
            _context = GetNewContext();

            _evaluationResults.Clear();
        }

        public virtual void ImportVariables<TEntity>(IEnumerable<TEntity> entities, Func<TEntity, (string name, object value)> getVariable)
        {
            getVariable.Check4ArgumentNull(nameof(getVariable));
            entities.Check4ArgumentNull(nameof(entities));

            foreach (TEntity entity in entities)
            {
                var (name, value) = getVariable(entity);

                Variables.Add(name, value);
            }
        }

        #endregion Public methods

        #region Helper

        /// <summary>
        /// Importing System.Math lets expressions use its members without a type prefix.
        /// </summary>
        private ExpressionContext GetNewContext()
        {
            ExpressionContext context = new();
            context.Imports.AddType(typeof(System.Math));

            return context;
        }

        private TValue GetEvaluatedResult(string expression)
        {
            var eval = _context
                .CompileGeneric<TValue>(expression);

            // Compile and evaluation errors propagate to Evaluate's catch block.
            return eval.Evaluate();
        }

        #endregion Helper
    }
}
