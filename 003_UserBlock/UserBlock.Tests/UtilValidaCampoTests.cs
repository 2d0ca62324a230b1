/*
 * Asserts which sample strings UtilValidaCampo treats as blank or numeric.
 */
using Xunit;

public class UtilValidaCampoTests
{
    [Fact]
    public void CampoVazioENumerico()
    {
        Assert.True(UtilValidaCampo.CampoEstaVazio(" \t "));
        Assert.False(UtilValidaCampo.CampoEstaVazio(" 1 "));
        Assert.True(UtilValidaCampo.CampoEhNumerico("-42"));
        Assert.False(UtilValidaCampo.CampoEhNumerico("4,2"));
        // One past Int32.MaxValue, so this value must fail the numeric check.
        Assert.False(UtilValidaCampo.CampoEhNumerico("2147483648"));
    }
}
