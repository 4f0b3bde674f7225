namespace PELNOVAN.Tools.Compression
{
    using System.IO;
    using System.IO.Compression;
    using System.Text;

    /// <summary>Hilfeklasse mit Methoden für Strings und ZIP.</summary>
    public static class StringZipHelper
    {
        /// <summary>Komprimiert den <paramref name="content"/> ein ZIP-Byte-Array.</summary>
        public static byte[] GetZipFromString (string content, Encoding? encoding = default)
        {
            using var paramsStream = GetZipStreamFromString (content, encoding);
            return paramsStream.ToArray ();
        }

        /// <summary>Komprimiert den <paramref name="content"/> in das übergebene <paramref name="destination"/>.</summary>
        public static void GetZipFromString (string content, Stream destination, Encoding? encoding = default)
        {
            // Without an encoding, UTF8 is used; reading the text back must use the same encoding.
            using var stringStream = new MemoryStream (GetEncoding (encoding).GetBytes (content));
            // This is gzip, not a zip archive. leaveOpen keeps the destination open, and the gzip
            // footer is written when this stream is disposed at the end of the method.
            using var gZipContent  = new GZipStream (destination, CompressionMode.Compress, true);
            stringStream.CopyTo (gZipContent);
        }

        /// <summary>Komprimiert den <paramref name="content"/> in einen <see cref="MemoryStream" />.</summary>
        /// <returns>Gibt den <see cref="MemoryStream" /> zurück, in den der <paramref name="content" /> komprimiert wurde.</returns>
        public static MemoryStream GetZipStreamFromString (string content, Encoding? encoding = default)
        {
            var stringStream = new MemoryStream ();
            GetZipFromString (content, stringStream, encoding);

            // Rewound so the caller can read the compressed bytes straight away.
            stringStream.Position = 0L;
            return stringStream;
        }

        /// <summary>
        ///     Liest die ZIP-Daten <paramref name="content" /> ein und gibt dafür die ZIP-Daten in dekomprimierter Form zurück.
        /// </summary>
        /// <returns>Gibt die ZIP-Daten in dekomprimierter Form zurück.</returns>
        public static string GetStringFromZip (byte[] content, Encoding? encoding = default)
        {
            using var contentStream = new MemoryStream (content);
            return GetStringFromZip (contentStream, encoding);
        }

        /// <summary>
        ///     Liest die ZIP-Daten <paramref name="content" /> ein und gibt dafür die ZIP-Daten in dekomprimierter Form zurück.
        /// </summary>
        /// <returns>Gibt die ZIP-Daten in dekomprimierter Form zurück.</returns>
        public static string GetStringFromZip (Stream content, Encoding? encoding = default)
        {
            using var result      = new MemoryStream ();
            // Without leaveOpen, disposing the gzip stream also disposes the caller's content
            // stream.
            using var gZipContent = new GZipStream (content, CompressionMode.Decompress);
            gZipContent.CopyTo (result);

            // All compressed data is held in memory before decoding, so very large input costs
            // memory twice.
            return GetEncoding (encoding).GetString (result.ToArray ());
        }

        /// <summary>Gibt den angegebenen Encoding zurück. Wenn <paramref name="encodingParameter" /> null ist, wird UTF8 zurückgegeben.</summary>
        private static Encoding GetEncoding (Encoding? encodingParameter) => encodingParameter == null
                                                                                 ? Encoding.UTF8
                                                                                 : encodingParameter;
    }
}
