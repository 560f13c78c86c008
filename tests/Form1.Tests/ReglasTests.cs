/*
 * Checks three rules without a form: which key cells in the device-list workbook turn on
 * encryption, which value each section type accepts, and that CGM1 gives the text back only with
 * the key it was encrypted with.
 */
using System.IO;
using PrisaVik;
using Xunit;

/// <summary>
/// The rules the device jobs rest on: the device file's key column, section values per type and
/// the payload cipher.
/// </summary>
[Collection("Form1")]
public class ReglasTests
{
    [Fact]
    public void ListaDeEquipos_LaClaveHexDe16BitsActivaElCifrado_LoDemasNo()
    {
        // The workbook is written by hand with the header row and only the uid and key columns
        // filled. This makes the reader cope with empty and malformed cells.
        string file = Path.Combine(Ui.NewFolder(), "claves.xlsx");
        var excel = new Microsoft.Office.Interop.Excel.Application();
        var wb = excel.Workbooks.Add(null);
        var range = wb.Sheets[1].UsedRange;
        string[] titles = { "UID", "CLAVE", "VERSION-FW", "NOMBRE", "DIRECCION", "LOCALIDAD", "TELEFONO-1", "TELEFONO-2", "TELEFONO-SIM" };
        for (int c = 0; c < titles.Length; c++) range.Cells[1, c + 1] = titles[c];
        string[] keys = { "1a2b", "", "XYZ", "12345", "FFFF" };
        for (int r = 0; r < keys.Length; r++)
        {
            range.Cells[r + 2, 1] = "U" + r;
            range.Cells[r + 2, 2] = keys[r];
        }
        wb.SaveAs(file);

        var list = new ListaEquiposCR800();
        Assert.True(list.loadFromExcel(file));
        // Only "1a2b" and "FFFF" count as keys. An empty cell, non-hex "XYZ" and the five-digit
        // "12345" give key 0 with encryption off.
        Assert.Equal(new[] { true, false, false, false, true }, list.list.ConvertAll(e => e.encripted));
        Assert.Equal(new ushort[] { 0x1A2B, 0, 0, 0, 0xFFFF }, list.list.ConvertAll(e => e.criptoKey));
        // A missing name cell is read as an empty string.
        Assert.Equal("", list.list[1].name);
    }

    /// <summary>
    /// Each row gives a type, a size, a value the type accepts and one it refuses. For example,
    /// HEX_BYTE of size 3 takes three comma-separated hex bytes and refuses a ';' between them.
    /// </summary>
    [Theory]
    [InlineData((int)progSection.secType.HEX_BYTE, 3, "0A,1B,FF", "0A;1B,FF")]
    [InlineData((int)progSection.secType.DEC_BYTE, 2, "007,255", "007,2X5")]
    [InlineData((int)progSection.secType.HEX_DIGIT, 2, "0AFF", "0AG0")]
    [InlineData((int)progSection.secType.BCD_DIGIT, 2, "FFFF", "12AB")]
    [InlineData((int)progSection.secType.DEC_WORD, 4, "00001,65535", "0000A,00001")]
    [InlineData((int)progSection.secType.BIN_OPT, 1, "1,3,8", "1,9")]
    public void Secciones_CadaTipoAceptaSuFormatoYRechazaOtro(int type, int size, string good, string bad)
    {
        var prog = new ProgSections();
        Assert.True(prog.validateProg((progSection.secType)type, size, good));
        Assert.False(prog.validateProg((progSection.secType)type, size, bad));
    }

    [Fact]
    public void Cifrado_IdaYVuelta_YRechazaOtraClaveOTextoAjeno()
    {
        var c = new CGM1();
        // The cipher text is uppercase hex. Decrypting with a key one off, or text that was never
        // encrypted, yields an empty string.
        string bin = c.encript("STSA", 0x1A2B);
        Assert.Matches("^[0-9A-F]+$", bin);
        Assert.Equal("STSA", c.decriptStr(bin, 0x1A2B));
        Assert.Equal("", c.decriptStr(bin, 0x1A2C));
        Assert.Equal("", c.decriptStr("STSA", 0x1A2B));
    }
}
