/*
 * Drives Form1 through its private controls on the shared UI thread against a relay listening on
 * loopback, whose simulated devices keep state that the tests read and set directly. Each form
 * test calls Connect to get a fresh relay on its own port, plus a working folder holding a device
 * list and a setup that points at it. Form1 connects to the relay and then to a device, and the
 * form and relay are closed in finally. Message boxes and file dialogs are answered through
 * Ui.Answering and Ui.AnsweringFile, and the box titles they return are asserted. One firmware
 * test drives FwUpdate straight against a device object, with no form and no socket.
 */
using System;
using System.Linq;
using System.IO;
using System.Windows.Forms;
using PrisaVik;
using SyriRa;
using Xunit;

/// <summary>
/// Device jobs run from Form1 against the relay and CR800 stand-in on loopback.
/// </summary>
[Collection("Form1")]
public class DispositivosTests
{
    /// <summary>
    /// Connect takes the next port on each call, starting at 10310, so no two relays opened by
    /// these tests bind the same port.
    /// </summary>
    static int nextPort = 10310;

    // A relay with two devices (one with a key), and Form1 opened on a list naming both and
    // connected to the relay.
    static Form1 Connect(out RelayCR800 relay, out DispositivoCR800 plain, out DispositivoCR800 keyed)
    {
        // AddDevice hands out the relay's ids from 1, so the plain device gets id 1 and the keyed
        // one id 2. Form1's own ID request then takes id 3 from the same counter.
        int port = nextPort++;
        relay = new RelayCR800(port);
        plain = relay.AddDevice("CR800-0001", 0);
        // The key matches the criptoKey given to "Oficina" in the list below, so both ends encrypt
        // and decrypt with the same key.
        keyed = relay.AddDevice("CR800-0002", 0x1A2B);
        relay.Start();

        // NewFolder also makes the folder the current directory. The later tests look there for
        // the files Form1 writes, such as PRG_ files, templates and cr800.bin.
        string dir = Ui.NewFolder();
        var list = new ListaEquiposCR800();
        list.list.Add(new EquipoCR800 { uid = "CR800-0001", name = "Casa" });
        list.list.Add(new EquipoCR800 { uid = "CR800-0002", name = "Oficina", criptoKey = 0x1A2B, encripted = true });
        string eqFile = Path.Combine(dir, "equipos.xlsx");
        Assert.True(list.saveToExcel(eqFile));
        Assert.True(new SyriRaSetup { serverIpUrl = "127.0.0.1", serverPort = port, uid = "cliente", eqFile = eqFile, progFolder = dir }.save());
        // Form1 is built only after the setup has been saved, so it opens on this server, port and
        // device list.
        var form = new Form1();
        form.Show();
        Ui.Click(form, "buttonConnect");
        // A label that starts with "Conectado ID=" is the only check that the relay answered the
        // ID request.
        Assert.StartsWith("Conectado ID=", Ui.Text(form, "labelCon"));
        return form;
    }

    static void ConnectDevice(Form1 form)
    {
        // Every device command in these tests comes after this, and the checked box is taken as
        // the sign that the device answered.
        Ui.Click(form, "buttonEqConnect");
        Assert.True(Ui.Get<CheckBox>(form, "checkBoxEqCon").Checked);
    }

    [Fact]
    public void Conexion_AUnEquipoSinClaveYAOtroConClave()
    {
        Ui.Run(() =>
        {
            var form = Connect(out var relay, out _, out _);
            try
            {
                ConnectDevice(form);
                Assert.Equal("Casa conectado", Ui.Text(form, "ledEqConn"));
                // The firmware version is read from the device while it connects.
                Assert.Equal("2.4.1", Ui.Text(form, "textBoxEqFwVer"));
                // The first connection goes to the first list entry, which has no key; Next moves
                // to the keyed one.
                Ui.Click(form, "buttonEqNext");
                ConnectDevice(form);
                Assert.Equal("Oficina conectado", Ui.Text(form, "ledEqConn"));

                // Raw command, encrypted both ways.
                Ui.SetText(form, "textBoxCmd", "STSZ");
                // A reply that reads "STSZ:2" in clear shows that the command and its answer both
                // went through the cipher with matching keys.
                Ui.Click(form, "buttonCmdSend");
                Assert.Equal("STSZ:2", Ui.Text(form, "textBoxCmdResp"));
            }
            finally { form.Close(); relay.Stop(); }
        });
    }

    [Fact]
    public void Control_EstadoAnulacionArmadoPgmYHora()
    {
        Ui.Run(() =>
        {
            var form = Connect(out var relay, out var device, out _);
            try
            {
                ConnectDevice(form);
                // "Zonas ?" and 3 failures are what the device reports in its starting state.
                Ui.Click(form, "buttonUpdStatus");
                Assert.Equal("Zonas ?", Ui.Text(form, "buttonArmStatus"));
                Assert.Equal("3", Ui.Text(form, "textBoxFailures"));

                // Zone 2 is open: bypassed, the device is ready and arms away with the user code.
                Ui.Click(form, "ledZ2");
                // Bypass is a bit mask with zone n at bit n-1: zone 2 gives 0x2, and adding zone
                // 32 sets bit 31 as well, giving 0x80000002.
                Ui.Click(form, "buttonZSend");
                Assert.Equal(2u, device.Bypass);
                Assert.Equal("Lista", Ui.Text(form, "buttonArmStatus"));
                // The last zone, 32, is sent and shown too.
                Ui.Click(form, "ledZ32");
                Ui.Click(form, "buttonZSend");
                Assert.Equal(0x80000002u, device.Bypass);
                // Orange is the colour the form is expected to give a bypassed zone.
                Assert.Equal(System.Drawing.Color.Orange, Ui.Get<Button>(form, "ledZ32").BackColor);
                Ui.SetText(form, "textBoxUserKey", "1234");
                // buttonArmDarm arms away when the device is disarmed, and disarms it when armed.
                // buttonPres and buttonNight arm in their own modes, and the following ArmDarm
                // click disarms back to "Lista".
                Ui.Click(form, "buttonArmDarm");
                Assert.Equal("ARM-AWAY", device.Arm);
                Assert.Equal("Ausente", Ui.Text(form, "buttonArmStatus"));
                Ui.Click(form, "buttonArmDarm");
                Assert.Equal("", device.Arm);
                Ui.Click(form, "buttonPres");
                Assert.Equal("Presente", Ui.Text(form, "buttonArmStatus"));
                Ui.Click(form, "buttonArmDarm");
                Ui.Click(form, "buttonNight");
                Assert.Equal("Noche", Ui.Text(form, "buttonArmStatus"));
                Ui.Click(form, "buttonArmDarm");
                Assert.Equal("Lista", Ui.Text(form, "buttonArmStatus"));

                // Clicking the PGM 3 led sends it at once as bit 2, value 4. The mask is then
                // cleared on the device, and buttonPGMSend must restore 4 from the form's state.
                Ui.Click(form, "ledPgm3");
                Assert.Equal(4u, device.Pgms);
                device.Pgms = 0;
                Ui.Click(form, "buttonPGMSend");
                Assert.Equal(4u, device.Pgms);

                // The device clock must end within 5 seconds of this machine's time, and the box
                // must show today's date as dd/MM/yyyy.
                Ui.Click(form, "buttonSetDateTime");
                Assert.True(Math.Abs(device.ClockOffset.TotalSeconds) < 5);
                Assert.StartsWith(DateTime.Now.ToString("dd/MM/yyyy"), Ui.Text(form, "textBoxDateTime"));
            }
            finally { form.Close(); relay.Stop(); }
        });
    }

    [Fact]
    public void Eventos_Bateria_FotaYControlRemoto()
    {
        Ui.Run(() =>
        {
            var form = Connect(out var relay, out var device, out _);
            try
            {
                ConnectDevice(form);
                // The listing is split on CRLF with empty lines dropped. With 5 events asked for,
                // the test expects 3 lines, the second holding a battery failure.
                Ui.SetText(form, "textBoxNEvents", "5");
                Ui.Click(form, "buttonReadEvents");
                string[] lines = Ui.Text(form, "textBoxEventListing").Split(new[] { "\r\n" }, StringSplitOptions.RemoveEmptyEntries);
                Assert.Equal(3, lines.Length);
                Assert.Contains("1-FAIL (BAT)", lines[1]);

                Ui.Click(form, "buttonUpdBat");
                Assert.Equal("13.8 V", Ui.Text(form, "textBoxBatVin"));

                Ui.Click(form, "buttonUpdFotaInfo");
                // "Original" before any update. The form firmware test expects "Actualizada" after
                // one.
                Assert.Equal("2.4.1 Original", Ui.Text(form, "textBoxFotaInfoA"));
            }
            finally { form.Close(); relay.Stop(); }
        });
    }

    [Fact]
    public void ControlesRemotos_AprendidoLeidoAArchivoBorradoYVueltoAEscribir()
    {
        Ui.Run(() =>
        {
            var form = Connect(out var relay, out var device, out _);
            try
            {
                ConnectDevice(form);
                // Teach slot 50: the device learns a code at the next poll.
                Ui.SetText(form, "textBoxCtrlTeach", "50");
                // The teach confirmation gets the default Yes. The code the device learned for
                // slot 50 is kept so it can be compared with the file and with what is written
                // back.
                Ui.Answering(() => Ui.Click(form, "buttonCtrlsTeach"));
                string code = device.Controls[50];

                Ui.SetText(form, "textBoxCtrlFrom", "50");
                Ui.SetText(form, "textBoxCtrlTo", "51");
                // Reading slots 50 to 51 saves a file named after the device uid in the current
                // directory. A single OK box is expected.
                Assert.Equal(new[] { "OK" }, Ui.Answering(() => Ui.Click(form, "buttonCtrlsUpld")));
                var saved = new remoteControls();
                Assert.True(saved.loadFromExcel(Path.Combine(Environment.CurrentDirectory, "PRG_CR800-0001_RCC")));
                Assert.Equal(code, saved.getCode(50));

                // Erased in the device, then written back from the file.
                Ui.Answering(() => Ui.Click(form, "buttonCtrlsDelete"), DialogResult.OK);
                Assert.False(device.Controls.ContainsKey(50));
                // buttonCtrlsLoad reads the saved file back into the form. The download then shows
                // two boxes, both answered with OK.
                Ui.Click(form, "buttonCtrlsLoad");
                Assert.Equal(new[] { "RCC Download", "OK" }, Ui.Answering(() => Ui.Click(form, "buttonCtrlsDwnLoad"), DialogResult.OK, DialogResult.OK));
                Assert.Equal(code, device.Controls[50]);

                // The next slot is free.
                Ui.Click(form, "buttonCtrlInc");
                // buttonCtrlInc moves the teach slot from 50 to 51, a slot that was never taught.
                Assert.Equal("51", Ui.Text(form, "textBoxCtrlTeach"));
                Assert.False(device.Controls.ContainsKey(51));
            }
            finally { form.Close(); relay.Stop(); }
        });
    }
    [Fact]
    public void Programacion_TodoAArchivo_UnaSeccionEscritaYLeidaDeNuevo()
    {
        Ui.Run(() =>
        {
            var form = Connect(out var relay, out var device, out _);
            try
            {
                ConnectDevice(form);
                // Reading the whole program is expected to give 7 sections. The same count is
                // shown on the form and stored in the PRG_ file named after the uid.
                var boxes = Ui.Answering(() => Ui.Click(form, "buttonProgUpload"));
                Assert.Equal(new[] { "OK" }, boxes);
                Assert.Equal("7", Ui.Text(form, "textBoxProgInfoNSec"));
                var saved = new ProgSections();
                Assert.True(saved.loadFromExcel(Path.Combine(Environment.CurrentDirectory, "PRG_CR800-0001")));
                Assert.Equal(7, saved.sections.Count);

                // Typing "0x5" alone raises an Error box. "005" is accepted, and the form shows
                // section 5's value from the upload.
                Assert.Equal(new[] { "Error" }, Ui.Answering(() => Ui.SetText(form, "textBoxProgSecNum", "0x5")));
                Ui.SetText(form, "textBoxProgSecNum", "005");
                Assert.Equal("0AFF", Ui.Text(form, "textBoxProgSecVal"));
                Ui.SetText(form, "textBoxProgSecVal", "1234");
                Ui.Click(form, "buttonProgSecDownload");
                // Device sections are tuples of (type, size, value), and writing one section
                // changes only its value.
                Assert.Equal("1234", device.Sections[5].value);

                device.Sections[5] = ("HEX_DIGIT", 2, "ABCD");
                // The value is changed in the device behind the form's back, so reading the
                // section must fetch it again and not reuse the earlier upload.
                Ui.Click(form, "buttonProgSecUpload");
                Assert.Equal("ABCD", Ui.Text(form, "textBoxProgSecVal"));

                // A value of the wrong format is refused before anything is sent.
                Ui.SetText(form, "textBoxProgSecVal", "XYZ");
                // "XYZ" does not match section 5's HEX_DIGIT type, so the device keeps "ABCD".
                Assert.Equal(new[] { "Error" }, Ui.Answering(() => Ui.Click(form, "buttonProgSecDownload")));
                Assert.Equal("ABCD", device.Sections[5].value);
            }
            finally { form.Close(); relay.Stop(); }
        });
    }

    /// <summary>
    /// Answers "VER" with an empty reply and every other command as the base device does.
    /// </summary>
    class SinVersion : DispositivoCR800
    {
        public SinVersion() : base("CR800-0001", 0) { }
        public override string Answer(string cmd) => cmd == "VER" ? "" : base.Answer(cmd);
    }

    [Fact]
    public void Relay_UidDesconocidoNoConecta_YSinLugarNoDaId()
    {
        Ui.Run(() =>
        {
            var form = Connect(out var relay, out _, out _);
            try
            {
                // A device that answers the version query with an empty reply is not connected.
                relay.devices[1] = new SinVersion();
                Ui.Click(form, "buttonEqConnect");
                Assert.False(Ui.Get<CheckBox>(form, "checkBoxEqCon").Checked);

                // Abm1 starts a new entry and Abm2 saves it after a Yes. The relay has no device
                // with this uid, so its IDQ answer is IDQNE and connecting must end in an Error
                // box.
                Ui.Click(form, "buttonEqAbm1");
                Ui.SetText(form, "textBoxEqUid", "NO-EXISTE");
                Ui.Answering(() => Ui.Click(form, "buttonEqAbm2"), DialogResult.Yes);
                Assert.Equal(new[] { "Error" }, Ui.Answering(() => Ui.Click(form, "buttonEqConnect")));
                Assert.False(Ui.Get<CheckBox>(form, "checkBoxEqCon").Checked);

                // Ids 1 to 3 are already taken by the two devices and the first connection. Ids 4
                // to 32 go to later requests, after which nextId is 33, above MaxIds, and every ID
                // request gets IDFULL. After 32 clicks the label is expected to be empty.
                for (int i = 0; i < RelayCR800.MaxIds; i++) Ui.Click(form, "buttonConnect");
                Assert.Equal("", Ui.Text(form, "labelCon"));
            }
            finally { form.Close(); relay.Stop(); }
        });
    }

    [Fact]
    public void Fota_BloquesHastaElFinal_ElDispositivoPideElQueSigue()
    {
        byte[] image = new byte[300];
        new Random(7).NextBytes(image);
        var device = new DispositivoCR800("CR800-0009", 0);
        var fwu = new FwUpdate { fwuStream = new MemoryStream(image) };

        // 300 bytes in blocks of 128 make 3 blocks: 128, 128 and 44.
        Assert.Equal("FWUB:0128,000300", fwu.startCmd());
        string status = device.Answer("FWUB:0128,000300");
        Assert.Equal(FwUpdate.fwuStatus.SEND_NEXT, fwu.procFwuStatus(status));
        // A block the device did not take is sent again: it answers with the block it expects.
        string first = fwu.nextBlockCmd();
        device.Answer(first);
        // The next two statuses are written by hand. The same status with 64 where 128 was
        // announced is expected to give SEND_FAIL.
        Assert.Equal(FwUpdate.fwuStatus.SEND_NEXT, fwu.procFwuStatus("FWU:128,3,1,128,0"));
        Assert.Equal(FwUpdate.fwuStatus.SEND_FAIL, fwu.procFwuStatus("FWU:64,3,1,128,0"));
        FwUpdate.fwuStatus st;
        do
        {
            // Blocks are sent until a status other than SEND_NEXT comes back. The loop must end in
            // FINISHED_OK, with the device holding the image byte for byte.
            string cmd = fwu.nextBlockCmd();
            st = fwu.procFwuStatus(device.Answer(cmd));
        } while (st == FwUpdate.fwuStatus.SEND_NEXT);
        Assert.Equal(FwUpdate.fwuStatus.FINISHED_OK, st);
        Assert.Equal(image, device.Firmware);
        // A fresh FwUpdate marked as running with 3 blocks, given this final status, is expected
        // to report CHEK_FAIL.
        Assert.Equal(FwUpdate.fwuStatus.CHEK_FAIL, new FwUpdate { fwuOn = true, fwuTotalBlk = 3 }.procFwuStatus("FWU:128,3,3,0,0"));
    }
    [Fact]
    public void Fota_DesdeElFormulario_ConUnBinChicoHastaElFinal()
    {
        Ui.Run(() =>
        {
            var form = Connect(out var relay, out var device, out _);
            try
            {
                ConnectDevice(form);
                byte[] image = new byte[300];
                new Random(3).NextBytes(image);
                // The image is written into the working folder, and the file dialog opened by
                // buttonFotaStart is filled with its path. The last box is titled "FOTA".
                string bin = Path.Combine(Environment.CurrentDirectory, "cr800.bin");
                File.WriteAllBytes(bin, image);
                var boxes = Ui.AnsweringFile(() => Ui.Click(form, "buttonFotaStart"), bin);
                Assert.Equal("FOTA", boxes.Last());
                Assert.Equal(image, device.Firmware);
                Ui.Click(form, "buttonUpdFotaInfo");
                // After the update the device reports "Actualizada" instead of "Original".
                Assert.Equal("2.4.1 Actualizada", Ui.Text(form, "textBoxFotaInfoA"));
            }
            finally { form.Close(); relay.Stop(); }
        });
    }
    [Fact]
    public void Programacion_PlantillaGuardadaYCargada_SeEscribeTodaYSeLeeDeNuevo()
    {
        Ui.Run(() =>
        {
            var form = Connect(out var relay, out var device, out _);
            try
            {
                ConnectDevice(form);
                // The full read comes first so that the saved template holds the device's starting
                // values, such as "0A,1B" and "CASA".
                Ui.Answering(() => Ui.Click(form, "buttonProgUpload"));
                string template = Path.Combine(Environment.CurrentDirectory, "plantilla.xlsx");
                Ui.AnsweringFile(() => Ui.Click(form, "buttonProgSaveTemplate"), template);
                Assert.True(File.Exists(template));

                // The device changes; the template is loaded and all of it written back.
                device.Sections[1] = ("HEX_BYTE", 2, "FF,FF");
                device.Sections[20] = ("ALPHA", 8, "OTRO");
                Ui.AnsweringFile(() => Ui.Click(form, "buttonProgLoadTemplate"), template);
                // Writing the whole program shows two boxes, answered with OK, and must put the
                // template's values back over the two that were changed.
                var boxes = Ui.Answering(() => Ui.Click(form, "buttonProgDownload"), DialogResult.OK, DialogResult.OK);
                Assert.Equal(new[] { "Download", "OK" }, boxes);
                Assert.Equal(("0A,1B", "CASA"), (device.Sections[1].value, device.Sections[20].value));

                // Reading the known sections again brings a change made in the device.
                device.Sections[7] = ("BCD_DIGIT", 2, "5678");
                // Only the known sections are read again. buttonProgLoad then loads the result
                // into the form, where section 007 must show the new value.
                Ui.Answering(() => Ui.Click(form, "buttonProgUploadKnown"));
                Ui.Click(form, "buttonProgLoad");
                Ui.SetText(form, "textBoxProgSecNum", "007");
                Assert.Equal("5678", Ui.Text(form, "textBoxProgSecVal"));
            }
            finally { form.Close(); relay.Stop(); }
        });
    }
}
