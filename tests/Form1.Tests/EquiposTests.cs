/*
 * Tests Form1's setup and device-list editing without any relay. Open saves a two-device list and
 * a setup naming it into a fresh folder, then shows Form1 on them. Each test changes controls
 * through Ui, presses the form's own save or search buttons, and then reads the files back with
 * SyriRaSetup and ListaEquiposCR800 or checks the fields shown.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using PrisaVik;
using SyriRa;
using Xunit;

/// <summary>
/// Form1's setup and device list, through its own handlers and the Excel stand-in.
/// </summary>
[Collection("Form1")]
public class EquiposTests
{
    static EquipoCR800 Equipo(string uid, string name, string address, ushort key)
    {
        // encripted follows the key: true for any key other than zero.
        return new EquipoCR800 { uid = uid, name = name, address = address, loc = "Tandil", criptoKey = key, encripted = key != 0, fwVersion = "1.0" };
    }

    // A working folder with a saved setup and a device list of two devices; Form1 opens on it.
    static Form1 Open(out string eqFile)
    {
        string dir = Ui.NewFolder();
        eqFile = Path.Combine(dir, "equipos.xlsx");
        var list = new ListaEquiposCR800();
        list.list.Add(Equipo("UID-0001", "Casa Norte", "Mitre 12", 0x1A2B));
        list.list.Add(Equipo("UID-0002", "Depósito Sur", "Rivadavia 900", 0));
        Assert.True(list.saveToExcel(eqFile));
        // Nothing connects in these tests, so the port is only a value to be shown and saved.
        var setup = new SyriRaSetup { serverIpUrl = "127.0.0.1", serverPort = 10001, uid = "cliente-1", eqFile = eqFile, progFolder = dir };
        Assert.True(setup.save());
        var form = new Form1();
        form.Show();
        return form;
    }

    [Fact]
    public void Setup_SeGuardaDesdeElFormularioYSeLeeIgual()
    {
        Ui.Run(() =>
        {
            var form = Open(out _);
            try
            {
                Assert.Equal("127.0.0.1", Ui.Text(form, "textBoxServerIp"));
                Ui.SetText(form, "textBoxServerIp", "localhost");
                Ui.SetText(form, "textBoxServerPort", "10077");
                Ui.SetText(form, "textBoxMyUid", "cliente-9");
                Ui.Click(form, "buttonSave");
                var leido = new SyriRaSetup();
                // A new SyriRaSetup reads back the file that buttonSave wrote, so the form and the
                // file must agree on all three fields.
                Assert.True(leido.read());
                Assert.Equal(("localhost", 10077, "cliente-9"), (leido.serverIpUrl, leido.serverPort, leido.uid));

                // A port that is not a number is saved as 10000.
                Ui.SetText(form, "textBoxServerPort", "diez");
                Ui.Click(form, "buttonSave");
                Assert.True(leido.read());
                Assert.Equal(10000, leido.serverPort);
            }
            finally { form.Close(); }
        });
    }

    [Fact]
    public void ListaDeEquipos_SeCargaSeRecorreSeAgregaUnoYSeGuarda()
    {
        Ui.Run(() =>
        {
            var form = Open(out string eqFile);
            try
            {
                Assert.Equal("Casa Norte", Ui.Text(form, "textBoxEqName"));
                // A key is shown as four uppercase hex digits, and a key of 0 as an empty box.
                Assert.Equal("1A2B", Ui.Text(form, "textBoxEqCriptoKey"));
                Ui.Click(form, "buttonEqNext");
                Assert.Equal("Depósito Sur", Ui.Text(form, "textBoxEqName"));
                Assert.Equal("", Ui.Text(form, "textBoxEqCriptoKey"));

                Ui.Click(form, "buttonEqAbm1");
                Ui.SetText(form, "textBoxEqName", "Oficina");
                Ui.SetText(form, "textBoxEqUid", "UID-0003");
                Ui.SetText(form, "textBoxEqAddr", "Belgrano 5");
                // A lower-case "00ff" must be saved as key 0xFF with encryption on, as checked at
                // the end.
                Ui.SetText(form, "textBoxEqCriptoKey", "00ff");
                // Nuevo keeps what was typed into the entry it leaves.
                Ui.Click(form, "buttonEqAbm1");
                Assert.Equal("", Ui.Text(form, "textBoxEqName"));
                Ui.SetText(form, "textBoxEqName", "Galpón");
                Ui.SetText(form, "textBoxEqUid", "UID-0004");
                // A single "Guardar Cambios" box, answered Yes, writes the list. All four entries
                // must be saved in the order they were made.
                var boxes = Ui.Answering(() => Ui.Click(form, "buttonEqAbm2"), DialogResult.Yes);
                Assert.Equal(new[] { "Guardar Cambios" }, boxes);

                var saved = new ListaEquiposCR800();
                Assert.True(saved.loadFromExcel(eqFile));
                Assert.Equal(new[] { "Casa Norte", "Depósito Sur", "Oficina", "Galpón" }, saved.list.Select(x => x.name));
                Assert.Equal((true, (ushort)0xFF, "Belgrano 5"), (saved.list[2].encripted, saved.list[2].criptoKey, saved.list[2].address));
            }
            finally { form.Close(); }
        });
    }

    [Fact]
    public void Busqueda_PorCadaCampo()
    {
        Ui.Run(() =>
        {
            var form = Open(out _);
            try
            {
                var seek = Ui.Get<ComboBox>(form, "comboBoxEqSeek");
                // An edit of the shown device is kept when a search moves to another.
                Ui.SetText(form, "textBoxEqLoc", "Azul");
                // The pairs are search field index, text and expected name. Index 2 finds by
                // address, 3 by uid, and both 0 and 1 by part of the name. The last search returns
                // to the first device, so its edited locality can be checked.
                foreach (var (field, text, expected) in new[] { (1, "Sur", "Depósito Sur"), (2, "Mitre", "Casa Norte"), (3, "0002", "Depósito Sur"), (0, "Norte", "Casa Norte") })
                {
                    seek.SelectedIndex = field;
                    Ui.SetText(form, "textBoxEqSeek", text);
                    Ui.Answering(() => Ui.Click(form, "buttonEqSeek"));
                    Assert.Equal(expected, Ui.Text(form, "textBoxEqName"));
                }
                Assert.Equal("Azul", Ui.Text(form, "textBoxEqLoc"));
                // The address is not searched by name.
                seek.SelectedIndex = 1;
                Ui.SetText(form, "textBoxEqSeek", "Rivadavia");
                Ui.Answering(() => Ui.Click(form, "buttonEqSeek"));
                Assert.Equal("Casa Norte", Ui.Text(form, "textBoxEqName"));
            }
            finally { form.Close(); }
        });
    }
}
