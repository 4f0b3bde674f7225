using System;

namespace PELNOVAN.Tools.Extensions
{
    /// <summary>
    /// Rounds to the nearest 0.05, e.g. 1.025 becomes 1.05 and 1.02 becomes 1.00.
    /// </summary>
    public static class DecimalExtensions
    {
        /// <summary>
        /// Runden Sie den gegebenen Wert auf den Schweizer Frankenstandard auf.
        /// </summary>
        public static decimal SwissCurrencyRound(this decimal value)
        {
            // Times 20 turns five-cent steps into whole numbers; midpoints round away from zero.
            return Math.Round(value * 20, MidpointRounding.AwayFromZero) * 0.05M;
        }
    }
}
