using System;
using System.Collections.Generic;
namespace MultiTrim
{
static class Module1
{
    [STAThread]
    public static void Main(string[] Args)
    {
        Console.WriteLine("");
        Console.WriteLine("MultiTrim v0.2");
        Console.WriteLine("Multi ROM Trimmer");
        Console.WriteLine("SyreZo (C) 2007, Pat Example");
        if (Args.Length == 0)
        {
            Console.WriteLine("--------------------------------------");
            Console.WriteLine("Contact me and send bug reports to: bugreports@mail.example");
            Console.WriteLine("Usage:");
            Console.WriteLine("MultiTrim <NDS|DSQ|GBA>");
        }
        int loopcount;
        for (loopcount = 0; loopcount <= (Args.Length - 1); loopcount++)
        {
            // each file has its own handler, so a missing or unreadable one does not stop the others
            try
            {
                Console.WriteLine("--------------------------------------");
                System.IO.FileInfo original = new System.IO.FileInfo(Args[loopcount]);
                int torigsize = (int)Math.Round(original.Length / 1024.0); // original size in KB
                Console.WriteLine("File Selected    :  " + Args[loopcount]);
                String fileName = Args[loopcount];
                int typeIndex = fileName.LastIndexOfAny(".".ToCharArray());
                String type = fileName.Remove(0, typeIndex + 1).ToUpper();
                Console.WriteLine("File Type        :  " + type);
                Console.WriteLine("Original Size    :  " + (torigsize).ToString() + " KBs");
                if (type == "NDS" | type == "GBA" | type == "DSQ")
                {
                    // nds
                    if (type == "NDS")
                    {
                        rom_trim(Args[loopcount], rom_end_offset(Args[loopcount]));
                        System.IO.FileInfo trimmed = new System.IO.FileInfo(Args[loopcount] + ".trimmed");
                        int tnewsize = (int)Math.Round(trimmed.Length / 1024.0); // new size
                        int tdifsize = (int)Math.Round(original.Length / 1024.0 - trimmed.Length / 1024.0); // size of the difference between then original and trimmed file
                        Console.WriteLine("Trimmed Size     :  " + tnewsize.ToString() + " KBs");
                        Console.WriteLine("Space Trimmed    :  " + tdifsize.ToString() + " KBs");
                        Console.WriteLine("Name of new file :  " + Args[loopcount] + ".trimmed");
                    }
                    // gba
                    if (type == "GBA")
                    {
                        rom_trimgba(Args[loopcount], rom_end_offset(Args[loopcount]));
                        System.IO.FileInfo trimmed = new System.IO.FileInfo(Args[loopcount] + ".trimmed");
                        int tnewsize = (int)Math.Round(trimmed.Length / 1024.0); // new size
                        int tdifsize = (int)Math.Round(original.Length / 1024.0 - trimmed.Length / 1024.0); // size of the difference between then original and trimmed file
                        Console.WriteLine("Trimmed Size     :  " + tnewsize.ToString() + " KBs");
                        Console.WriteLine("Space Trimmed    :  " + tdifsize.ToString() + " KBs");
                        Console.WriteLine("Name of new file :  " + Args[loopcount] + ".trimmed");
                    }
                    // dsq
                    if (type == "DSQ")
                    {
                        rom_trimsc(Args[loopcount], rom_end_offset(Args[loopcount]));
                        System.IO.FileInfo trimmed = new System.IO.FileInfo(Args[loopcount] + ".trimmed");
                        int tnewsize = (int)Math.Round(trimmed.Length / 1024.0); // new size
                        int tdifsize = (int)Math.Round(original.Length / 1024.0 - trimmed.Length / 1024.0); // size of the difference between then original and trimmed file
                        Console.WriteLine("Trimmed Size     :  " + tnewsize.ToString() + " KBs");
                        Console.WriteLine("Space Trimmed    :  " + tdifsize.ToString() + " KBs");
                        Console.WriteLine("Name of new file :  " + Args[loopcount] + ".trimmed");
                    }
                }
                else
                {
                    Console.WriteLine("Not valid file   :  The " + type.ToUpper() + " file type is not supported yet");
                    Console.WriteLine("Nothing to do!");
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine("----ERROR----    :  ");
                Console.WriteLine(ex.Message);
            }
        }
    }
    public static int rom_end_offset(String path)
    {
        int offsetend = 0; // offset where the trailing filler ends
        int filelength = (int)(Microsoft.VisualBasic.FileSystem.FileLen(path) - 1L); // get file length in bytes
        System.IO.BinaryReader reader = new System.IO.BinaryReader(System.IO.File.OpenRead(path));
        byte[] filedata = new byte[filelength + 1]; // create new byte and get the file length
        reader.Read(filedata, 0, filelength + 1); // read the file and store all bytes into the [byte] filedata
        reader.BaseStream.Flush();
        reader.Close();
        // comienzo del codigo que busca el "fin" de la ROM por medio del offset de los datos , nops o como se llame
        int filler = filedata[filelength]; // se comienza por el final del archivo y se va en direccion contraria al indicio de donde pueda ser el fin del archivo
        // recordemos que filedata[] contiene todas lso bytes leidos del archivo
        // codigo vago pero funciona, solo se borran los datos finales basura
        int i=0;
        for (i = filler; i == filler;i=filedata[filelength])
        {
            // se busca desde el ultimo byte hasta el ultimo dato util sea cual sea ese
            filelength--; // se le resta al largo del archivo
        }
        offsetend = (((filelength / 16) + 1) * 16); // (RES+1)*RES para terminar con un offset alineado a 16 bytes
        // el offset final significa el ultimo byte util no incluido, por ejemplo , si el final tiene un offset 0x77B800 entonces
        // se debe de rellenar hasta el 0x77B800 el offset 0x77B800 no esta incluido pues el offset que buscamos significaria 0x77B7FF
        return offsetend;
    }
    public static void rom_trim(String path, int offsetend)
    {
        int fileLength = (int)Microsoft.VisualBasic.FileSystem.FileLen(path); // obtenemos el largo del archivo
        System.IO.BinaryReader reader = new System.IO.BinaryReader(System.IO.File.OpenRead(path)); // abrimos el archivo
        byte[] fileContents = new byte[fileLength]; // obtenemos el largo del archivo para crear el array
        reader.Read(fileContents, 0, fileLength); // obtenemos el largo para leer los datos y guardarlos en el array
        reader.BaseStream.Flush();
        reader.Close(); // cerramos [System.IO.BinaryReader reader]
        Array.Resize(ref fileContents, offsetend);
        // el anterior la guardamos con un largo igual al offset obtenido por [end_offset]
        System.IO.BinaryWriter writer = new System.IO.BinaryWriter(System.IO.File.OpenWrite(path + ".trimmed"));
        writer.BaseStream.Seek(0L, System.IO.SeekOrigin.Begin); // posicionamos en el primer lugar del archivo a guardar  
        writer.Write(fileContents); // guardamos ya trimmed , sin lo basura, todo en base a lo de [ rom_end_offset(string path) ]
        writer.BaseStream.Flush();
        writer.Flush();
        writer.Close();
    }
    public static void rom_trimgba(String path, int offsetend)
    {
        int fileLength = (int)Microsoft.VisualBasic.FileSystem.FileLen(path);
        System.IO.BinaryReader reader = new System.IO.BinaryReader(System.IO.File.OpenRead(path));
        byte[] fileContents = new byte[fileLength];
        reader.Read(fileContents, 0, fileLength);
        reader.BaseStream.Flush();
        reader.Close();
        Array.Resize(ref fileContents, offsetend);
        System.IO.BinaryWriter writer = new System.IO.BinaryWriter(System.IO.File.OpenWrite(path + ".trimmed"));
        writer.BaseStream.Seek(0L, System.IO.SeekOrigin.Begin);
        writer.Write(fileContents);
        writer.BaseStream.Flush();
        writer.Flush();
        writer.Close();
    }
    public static void rom_trimsc(String path, int offsetend)
    {
        int fileLength = (int)Microsoft.VisualBasic.FileSystem.FileLen(path);
        System.IO.BinaryReader reader = new System.IO.BinaryReader(System.IO.File.OpenRead(path));
        byte[] fileContents = new byte[fileLength];
        reader.Read(fileContents, 0, fileLength);
        reader.BaseStream.Flush();
        reader.Close();
        Array.Resize(ref fileContents, offsetend);
        System.IO.BinaryWriter writer = new System.IO.BinaryWriter(System.IO.File.OpenWrite(path + ".trimmed"));
        writer.BaseStream.Seek(0L, System.IO.SeekOrigin.Begin);
        writer.Write(fileContents);
        writer.BaseStream.Flush();
        writer.Flush();
        writer.Close();
    }
}
}
