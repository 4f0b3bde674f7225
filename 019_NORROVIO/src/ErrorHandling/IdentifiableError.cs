namespace NORROVIO.ErrorHandling
{
    class IdentifiableError
    {
        internal static void CalcCompressor()
        {
        }
    }
}
