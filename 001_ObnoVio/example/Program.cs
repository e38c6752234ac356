// Example: connects to the fiscal register (the stand-in of stubs/GMPSmartDLL) and prints a receipt
// step by step with SybenoBakim, which nothing in the program calls, writing each step's result.
using System;
using ObnoVio;
using ObnoVio.Entegrasyon;

class Program
{
    static void Main()
    {
        Console.WriteLine("CihazaBaglan: " + new SybenoEntegrasyon().CihazaBaglan());
        Console.WriteLine("HandleAc: " + SybenoBakim.HandleAc());
        Console.WriteLine("FisBaslikYazdir: " + SybenoBakim.FisBaslikYazdir());
        Console.WriteLine("ToplamYazdir: " + SybenoBakim.ToplamYazdir());
        Console.WriteLine("MFdenOnceYazdir: " + SybenoBakim.MFdenOnceYazdir());
        Console.WriteLine("MFYazdir: " + SybenoBakim.MFYazdir());
        Console.WriteLine("HandleKapat: " + SybenoBakim.HandleKapat());
    }
}
