using System;
using PELNOVAN.Tools.Encryption;
using Xunit;

#pragma warning disable CS0618 // PasswordHasher is marked obsolete but still used by the parts
namespace NORROVIO.Tests.PELNOVANTools
{
    public class PasswordHasherTests
    {
        [Fact]
        public void HashVerifiesOnlyTheSamePassword()
        {
            var hash = PasswordHasher.Hash("geheim", 1000);
            Assert.True(PasswordHasher.VerifyHash("geheim", hash));
            Assert.False(PasswordHasher.VerifyHash("Geheim", hash));
            Assert.NotEqual(hash, PasswordHasher.Hash("geheim", 1000));
        }

        [Fact]
        public void ForeignHashIsRefused()
        {
            Assert.Throws<NotSupportedException>(() => PasswordHasher.VerifyHash("x", "$2a$10$abc"));
        }
    }
}
