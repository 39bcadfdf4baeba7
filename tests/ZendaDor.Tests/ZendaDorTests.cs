// The ZendaDor control as a host uses it, on the encoder stand-ins (stubs/native): the cards are
// files beside the tests.
using System;
using System.IO;
using Xunit;

public class ZendaDorTests
{
    private static void CardFile(string variable, string text)
    {
        string file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, variable + ".txt");
        File.WriteAllText(file, text);
        Environment.SetEnvironmentVariable(variable, file);
    }

    [Fact]
    public void WritesAndReadsBackACardOnEachEncoder()
    {
        CardFile("TORVIRIO_CARD", "");
        CardFile("TORVIRIO_MEIGAO_CARD", "block 0 " + new string('1', 32) + "\nblock 5 " + new string('5', 32) + "\n");
        var zd = new ZendaDor.ZendaDor();

        // MIF103: the data is padded with zeros, and its last byte pair becomes the XOR and the sum
        // of the 46 bytes before them.
        Assert.Equal(1, zd.iMIF103_TestComm());
        string data = "01021234561200120025010112002501021200000001020304";
        Assert.Equal(1, zd.iMIF103_WriteCard(4, "FFFFFFFFFFFF", data));
        Assert.Equal(data.PadRight(92, '0') + "7440", zd.iMIF103_ReadCard(4, "FFFFFFFFFFFF"));
        Assert.Equal("", zd.iMIF103_ReadCard(4, "000000000000"));

        // MeiGao: the four parts go into their places in the card's image; the rest is kept.
        Assert.Equal(1, zd.iMeiGao_TestComm(1));
        Assert.Equal(1, zd.iMeiGao_WriteCard(1, "123456", "0102030405|11223344|AABBCCDD|EEFF0011"));
        string image = zd.iMeiGao_ReadCard(1);
        Assert.Equal(new string('1', 32) + new string('0', 68) + "0102030405" + new string('0', 24) + "11223344"
            + new string('0', 10) + "AABBCCDDEEFF0011" + new string('5', 24), image);

        // T5557 and MIF1: the 48-character key record reads back as written.
        string record = "011234560101020300250101120025010212000800180003";
        Assert.Equal(1, zd.iT5557_WriteCard(1, record));
        Assert.Equal(record, zd.iT5557_ReadCard(1));
        Assert.Equal(1, zd.iMIF1_WriteCard(1, "02" + record.Substring(2)));
        Assert.Equal("02" + record.Substring(2), zd.iMIF1_ReadCard(1));
    }

    [Fact]
    public void ControlDoesNotClaimToBeSafeForAnyPagesScript()
    {
        ZendaDor.IObjectSafety safety = new ZendaDor.ZendaDor();
        Guid iid = Guid.Empty;
        int caller = (int)ZendaDor.ObjectSafetyOptions.INTERFACESAFE_FOR_UNTRUSTED_CALLER, supported, enabled;
        safety.GetInterfaceSafetyOptions(ref iid, out supported, out enabled);
        Assert.Equal(0, enabled & caller);
        Assert.NotEqual(0L, safety.SetInterfaceSafetyOptions(ref iid, caller, caller));
    }
}
