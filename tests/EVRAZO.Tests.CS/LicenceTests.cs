/*
 * Drives the licence checks in AAP_Registry, AFTERINSTALLKEY and COMMONCOMPONENTS through the
 * current user's registry. A test stores values encoded with Encryption, builds a checker and
 * compares its answer, sometimes reading back what it stored. The constructor refuses to run over
 * an existing EVRAZO key and resets the static AAP_Registry.RenewStatus. Dispose removes the
 * EVRAZO key, and also the setup key when it did not exist before the test.
 */
using System;
using System.Globalization;
using EVRAZO.ENCRYPTION;
using EVRAZO.REGISTRY;
using Microsoft.Win32;
using Xunit;

// The licence in HKCU\SOFTWARE\EvraZoSetup\EVRAZO: no test stores values that pass the check.
public class LicenceTests : IDisposable
{
    const string Setup = @"SOFTWARE\EvraZoSetup";
    /// <summary>
    /// This is read when the instance is built, before any test writes, so Dispose only deletes a
    /// setup key that the test itself created.
    /// </summary>
    readonly bool hadSetup = Registry.CurrentUser.OpenSubKey(Setup) != null;
    readonly Encryption enc = new Encryption();

    public LicenceTests()
    {
        // A licence already stored on this machine is left alone (the test then fails here).
        Assert.Null(Registry.CurrentUser.OpenSubKey(Setup + @"\EVRAZO"));
        // RenewStatus is static, so it is reset here rather than carried over from an earlier
        // test.
        AAP_Registry.RenewStatus = false;
    }

    public void Dispose()
    {
        using (var k = Registry.CurrentUser.OpenSubKey(Setup, true)) k?.DeleteSubKeyTree("EVRAZO", false);
        if (!hadSetup) Registry.CurrentUser.DeleteSubKeyTree(Setup, false);
    }

    /// <summary>
    /// The date is written MM/dd/yyyy in the invariant culture, the same format the expiry test
    /// parses the stored value with.
    /// </summary>
    static string Day(int fromToday) => DateTime.Today.AddDays(fromToday).ToString("MM/dd/yyyy", CultureInfo.InvariantCulture);

    void Store(string start, string expiry, string lastUsed)
    {
        using (var k = Registry.CurrentUser.CreateSubKey(Setup + @"\EVRAZO"))
        {
            // Every value goes in through EncodeEncryption, and StoredLastUsed reads AAPCD back
            // through DecodeEncryption.
            k.SetValue("AAPSD", enc.EncodeEncryption(start));
            k.SetValue("AAPED", enc.EncodeEncryption(expiry));
            k.SetValue("AAPCD", enc.EncodeEncryption(lastUsed));
            k.SetValue("AAPSK", enc.EncodeEncryption("0000000000000000"));
            k.SetValue("AAPLT", enc.EncodeEncryption("Acme"));
        }
    }

    string StoredLastUsed()
    {
        using (var k = Registry.CurrentUser.OpenSubKey(Setup + @"\EVRAZO"))
            return enc.DecodeEncryption((string)k.GetValue("AAPCD"));
    }

    [Fact]
    public void NoLicenceIsAnUnregisteredCopy()
    {
        Assert.Equal("KEYREGISTER", new AAP_Registry().REGISTRY_STATUS());
        Assert.True(new AFTERINSTALLKEY().Registry_Finder());
    }

    [Fact]
    public void ExpiredLicenceAsksForRenewalAndStoresToday()
    {
        // The licence expired 30 days ago and was last used 31 days ago; the checker should ask
        // for renewal and overwrite the last-used date with today.
        Store(Day(-400), Day(-30), Day(-31));
        var reg = new AAP_Registry();
        Assert.Equal("RENEWLICENSE", reg.REGISTRY_STATUS());
        Assert.False(reg.Validator());
        // 003 wrote today's date through EncodeEncryption; it reads back as MM/dd/yyyy.
        Assert.Equal(DateTime.Today, DateTime.ParseExact(StoredLastUsed(), "MM/dd/yyyy", CultureInfo.InvariantCulture));
    }

    [Fact]
    public void ClockSetBackIsRefusedAndNotStored()
    {
        // The last-used date lies two days ahead, as if the clock had been set back; the stored
        // value must still read Day(2), so nothing overwrote it.
        Store(Day(-10), Day(300), Day(2));
        var reg = new AAP_Registry();
        Assert.False(new COMMONCOMPONENTS().After_Install_Validator());
        Assert.Equal("RENEWLICENSE", reg.REGISTRY_STATUS());
        Assert.False(reg.Validator_OK());
        Assert.Equal(Day(2), StoredLastUsed());
    }

    [Theory]
    [InlineData("not a date", "06/01/2030", "01/02/2020", "XXXXXXXXA7EE")] // unreadable date
    [InlineData("01/01/2020", "01/02/2020", "01/02/2020", "XXXXXXXXA7E4")] // expiry on the last-used day
    [InlineData("01/03/2020", "06/01/2030", "01/02/2020", "XXXXXXXXA7EE")] // start after the last-used day
    [InlineData("01/01/2020", "06/01/2030", "01/02/2020", "XXXXXXXXa7EE")] // holder initial differs in case
    [InlineData("01/01/2020", "06/01/2030", "01/02/2020", "XXXXXXXXA7ED")] // serial year 2029, expiry 2030
    public void RegEditValidatorRefuses(string start, string expiry, string lastUsed, string serial)
    {
        Assert.False(new COMMONCOMPONENTS().RegEdit_Validator(start, expiry, lastUsed, serial, "Acme"));
    }

    [Fact]
    public void InstallAfterExpiryIsRefusedAndChecksumSumsCodes()
    {
        var cc = new COMMONCOMPONENTS();
        // By the test's name, the first date is the install date and the second the expiry, one
        // day earlier.
        Assert.False(cc.Before_Install_Validator("01/02/2030", "01/01/2030"));
        // The codes are summed: 'A' is 65 and 'B' is 66, giving 131.
        Assert.Equal(65 + 66, cc.ASCII_LICENSE("AB"));
    }
}
