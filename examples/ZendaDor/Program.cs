// Example: what a host page does with the ZendaDor control: create it, test the encoder, write a
// card and read it back, on the MIF103, MeiGao, T5557 and MIF1 encoders.
// Usage: mono ZendaDorExample.exe [PORT]   (the serial encoders' port, default 1)
using System;

static class Program
{
    static int Main(string[] args)
    {
        int port = args.Length > 0 ? int.Parse(args[0]) : 1;
        const string Pwd = "FFFFFFFFFFFF";
        const int Block = 4;   // the first block of sector 1
        var zd = new ZendaDor.ZendaDor();

        Console.WriteLine("MIF103 TestComm: " + zd.iMIF103_TestComm());
        string data = "01" + "02" + "123456" + "1200" + "1200" + "2501011200" + "2501021200" + "0000" + "01020304";
        Console.WriteLine("MIF103 WriteCard block " + Block + ": " + data + " -> " + zd.iMIF103_WriteCard(Block, Pwd, data));
        string read = zd.iMIF103_ReadCard(Block, Pwd);
        Console.WriteLine("MIF103 ReadCard block " + Block + ": " + (read == "" ? "(nothing)" : read));

        Console.WriteLine("MeiGao TestComm port " + port + ": " + zd.iMeiGao_TestComm(port));
        string key = "0102030405|11223344|AABBCCDD|EEFF0011";
        Console.WriteLine("MeiGao WriteCard: " + key + " -> " + zd.iMeiGao_WriteCard(port, "123456", key));
        string image = zd.iMeiGao_ReadCard(port);
        Console.WriteLine("MeiGao ReadCard: " + (image == "" ? "(nothing)" : image));
        if (image.Length == 192)
            Console.WriteLine("  its parts: " + image.Substring(100, 10) + "|" + image.Substring(134, 8) + "|" + image.Substring(152, 16));

        // T5557 and MIF1 take the 24-byte key record as 48 hex characters: type, hotel, building,
        // floor, room, card ID, 00, two dates, two times and the floor count.
        string record = "01" + "123456" + "010102" + "0300" + "2501011200" + "2501021200" + "08001800" + "03";
        Console.WriteLine("T5557 TestComm port " + port + ": " + zd.iT5557_TestComm(port));
        Console.WriteLine("T5557 WriteCard: " + record + " -> " + zd.iT5557_WriteCard(port, record));
        string t5557 = zd.iT5557_ReadCard(port);
        Console.WriteLine("T5557 ReadCard: " + (t5557 == "" ? "(nothing)" : t5557));
        Console.WriteLine("MIF1 TestComm port " + port + ": " + zd.iMIF1_TestComm(port));
        Console.WriteLine("MIF1 WriteCard: " + record + " -> " + zd.iMIF1_WriteCard(port, record));
        string mif1 = zd.iMIF1_ReadCard(port);
        Console.WriteLine("MIF1 ReadCard: " + (mif1 == "" ? "(nothing)" : mif1));
        return read != "" && image != "" && t5557 != "" && mif1 != "" ? 0 : 1;
    }
}
