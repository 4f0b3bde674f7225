using System.Text.RegularExpressions;
using JetBrains.Annotations;
using static PELNOVAN.Ext.Prelude;

// ReSharper disable once CheckNamespace
namespace PELNOVAN.Ext
{
    /// <summary>
    /// Extensions for <see cref="Match"/>
    /// </summary>
    [PublicAPI]
    public static class RegexExtensions
    {
        /// <summary>
        /// Helpful for code that pattern matches on Options rather than booleans to determine presence of matching
        /// </summary>
        public static Option<Match> AsOption(this Match match) => match.Success ? Some(match) : None;
    }
}
