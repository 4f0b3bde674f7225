using System;
using System.Collections.Generic;
using Nova.Evaluate.Expressions;
using Xunit;

namespace NORROVIO.Tests.EvaluateExpressions
{
    public class EvaluatorTests
    {
        [Fact]
        public void EvaluatesWithVariablesAndMathImport()
        {
            var evaluator = new Evaluator<double>();
            evaluator.Variables.Add("a", 3.0);
            evaluator.Variables.Add("b", 4.0);
            evaluator.Expression = "Sqrt(a * a + b * b)";

            var result = evaluator.Evaluate();

            Assert.True(result.IsSuccessful);
            Assert.Equal(5.0, result.Result);
        }

        [Fact]
        public void ReplaceRewritesTheExpressionBeforeEvaluation()
        {
            var evaluator = new Evaluator<bool>();
            evaluator.Expression = "{x} > 2";
            evaluator.Replace(new Dictionary<string, string> { ["{x}"] = "5" });

            Assert.Equal("5 > 2", evaluator.Expression);
            Assert.True(evaluator.Evaluate().Result);
        }

        [Fact]
        public void AnInvalidExpressionGivesAFailedResultInsteadOfThrowing()
        {
            var evaluator = new Evaluator<double>();
            evaluator.Expression = "unknownVariable * 2";

            var result = evaluator.Evaluate();

            Assert.False(result.IsSuccessful);
            Assert.NotNull(result.Exception);
        }

        [Fact]
        public void ResultsAreCachedByTextUntilReset()
        {
            var evaluator = new Evaluator<int>();
            evaluator.Variables.Add("n", 1);
            evaluator.Expression = "n + 1";
            Assert.Equal(2, evaluator.Evaluate().Result);

            evaluator.Variables["n"] = 10;
            Assert.Equal(2, evaluator.Evaluate().Result);

            evaluator.Reset();
            evaluator.Variables.Add("n", 10);
            Assert.Equal(11, evaluator.Evaluate().Result);
        }

        [Fact]
        public void ImportingADuplicateVariableNameThrows()
        {
            var evaluator = new Evaluator<int>();
            var entities = new[] { ("x", 1), ("x", 2) };

            Assert.ThrowsAny<ArgumentException>(() => evaluator.ImportVariables(entities, e => (e.Item1, (object)e.Item2)));
        }
    }

    public class BuilderTests
    {
        private sealed class Parameter : IParameter
        {
            public Parameter(string name, string value) { Name = name; ExpressionValue = value; }
            public string Name { get; }
            public string ExpressionValue { get; }
            public object? Value { get; set; }
        }

        private sealed class Operator : IOperator
        {
            public Operator(string value) { ExpressionValue = value; }
            public string Name => ExpressionValue;
            public string ExpressionValue { get; }
            public string Description => ExpressionValue;
        }

        private sealed class Function : IFunction
        {
            public Function(string value) { ExpressionValue = value; }
            public string Name => ExpressionValue;
            public string ExpressionValue { get; }
            public string Description => ExpressionValue;
        }

        [Fact]
        public void BuildsDisplayAndEvaluationForms()
        {
            var builder = new Builder();
            Assert.True(builder.AddPart(new Function("Sqrt")));
            Assert.True(builder.AddPart(new Parameter("Länge", "16")));
            Assert.True(builder.AddPart(new Operator("+")));
            Assert.True(builder.AddPart(new Parameter("Breite", "2")));

            var expression = builder.GetExpression();

            Assert.Equal("Sqrt( Länge ) + Breite", expression.DisplayExpression);
            Assert.Equal("Sqrt(16) + 2", expression.EvaluationExpression);

            var evaluator = new Evaluator<double> { Expression = expression.EvaluationExpression };
            Assert.Equal(6.0, evaluator.Evaluate().Result);
        }

        [Fact]
        public void RefusesPartsOutOfOrder()
        {
            var builder = new Builder();
            Assert.False(builder.AddPart(new Operator("+")));
            Assert.True(builder.AddPart(new Parameter("a", "1")));
            Assert.False(builder.AddPart(new Parameter("b", "2")));
            Assert.False(builder.AddPart(new Function("Abs")));
            Assert.Equal(1, builder.Count);
            Assert.Throws<ArgumentNullException>(() => builder.AddPart(null!));
        }
    }
}
