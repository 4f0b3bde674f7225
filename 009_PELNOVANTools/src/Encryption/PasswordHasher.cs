namespace PELNOVAN.Tools.Encryption
{
    using System;
    using System.Linq;
    using System.Security.Cryptography;

    /// <summary>Klasse zum Passwort hashen und validieren.</summary>
    [Obsolete ("Unsicher! PasswordHashing aus PELNOVAN.Crypt verwenden (rückwärtskompatibel)")]
    public static class PasswordHasher
    {
        /// <summary>Our salt size in bytes.</summary>
        private const int SaltSize = 16;

        /// <summary>Our hash size in bytes.</summary>
        private const int HashSize = 20;

        /// <summary>
        ///     This is our identifier so we can identify our algorithm from other crypt implementations also
        ///     to detect any further changes to the code.
        ///     the V1 is for Versioning...if there is any change we can identify what version the hash was created with
        /// </summary>
        private const string Identifier = "$NOVAHASH$V1$";

        /// <summary>The default amount of iterations.</summary>
        private const int DefaultIterations = 10000;

        /// <summary>Gibt die Länge eines gehashten Kennworts bei der angegebenen Anzahl von Iterationen zurück.</summary>
        /// <param name="iterations">Die Anzahl der zu ermittelnden Iterationen.</param>
        /// <returns>Die Länge eines gehashten Kennworts bei der angegebenen Anzahl von Iterationen.</returns>
        public static int GetHashLength (int iterations = DefaultIterations) => Identifier.Length + iterations.ToString ().Length + 1 + (int) Math.Ceiling ((SaltSize + HashSize) / 3d) * 4;

        /// <summary>Hashes the password with a random salt.</summary>
        /// <param name="password">The password to hash.</param>
        /// <param name="iterations">The amount of iterations we will use to generate the hash.</param>
        /// <returns>The hash.</returns>
        public static string Hash (string password, int iterations = DefaultIterations)
        {
            // A new random salt per call means the same password gives a different hash each time.
            byte[] salt;
            using (var random = new RNGCryptoServiceProvider ())
                random.GetBytes (salt = new byte[SaltSize]);

            // Rfc2898DeriveBytes with this constructor uses HMAC-SHA1, whose 20-byte output
            // matches HashSize.
            using var rfc = new Rfc2898DeriveBytes (password, salt, iterations);
            var      hash = rfc.GetBytes (HashSize);

            // Layout is salt (16 bytes) followed by hash (20 bytes); VerifyHash reads the bytes
            // back at these same offsets.
            var hashBytes = new byte[SaltSize + HashSize];
            Array.Copy (salt, 0, hashBytes, 0, SaltSize);
            Array.Copy (hash, 0, hashBytes, SaltSize, HashSize);

            var  base64Hash = Convert.ToBase64String (hashBytes);
            // Format is the identifier, the iterations, a '$', then Base64 of 36 bytes, which is
            // 48 characters. With 10000 iterations GetHashLength gives 13+5+1+48 = 67.
            return $"{Identifier}{iterations}${base64Hash}";
        }

        /// <summary>Prüft on der Hash unterstützt wird.</summary>
        public static bool IsHashSupported (string hashString) => hashString.Contains (Identifier);

        /// <summary>Verifies a string against the given hash.</summary>
        /// <param name="password">The password to check.</param>
        /// <param name="hashedPassword">The password to check against, including Hash, salt, and iterations.</param>
        /// <returns><c>true</c> if the password matches; otherwise <c>false</c>.</returns>
        /// <exception cref="NotSupportedException">The given hash does not have our identifier.</exception>
        public static bool VerifyHash (string password, string hashedPassword)
        {
            // Checking for the identifier first keeps strings in other formats from being parsed
            // below.
            if (! IsHashSupported (hashedPassword))
                throw new NotSupportedException ("The hashtype is not supported");

            // After the identifier is removed, part 0 is the iteration count and part 1 is the
            // Base64 salt and hash.
            var splittedHashString = hashedPassword.Replace (Identifier, "")
                                                   .Split ('$');
            // The stored iteration count is used, so hashes made with other counts still verify.
            var iterations = int.Parse (splittedHashString[0]);
            var base64Hash = Convert.FromBase64String (splittedHashString[1]);

            var salt = new byte[SaltSize];
            // The salt is the first 16 bytes, as Hash writes it.
            Array.Copy (base64Hash, 0, salt, 0, SaltSize);

            using var rfc  = new Rfc2898DeriveBytes (password, salt, iterations);
            var       hash = rfc.GetBytes (HashSize);

            // Compares only the 20 hash bytes that follow the salt; the loop returns at the first
            // byte that differs.
            for (var i = 0; i < HashSize; i++)
            {
                if (base64Hash[i + SaltSize] != hash[i])
                    return false;
            }

            return true;
        }
    }
}
