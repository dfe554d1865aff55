/*
 * Drives the query window and checks what it shows. Query types an address and clicks the button
 * while a timer catches any message box the click opens, keeps its text and closes it. Tests check
 * the result lines, the messages for bad input, and the messages for a missing or malformed
 * database file, which is put back afterwards.
 */
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace NorraVia.Tests
{
    // Runs under Mono with MONO_IOMAP=all: the form's database path lands in this folder's "C:/Program Files/...".
    public class FrmMainTests
    {
        const string Database = "C:/Program Files/IP2Location/IP-COUNTRY-SAMPLE.BIN";

        // Types the address, clicks Query and answers the message box, if one opens; returns its text.
        static string Query(frmMain form, string address)
        {
            string message = null;
            Timer timer = new Timer { Interval = 50 };
            timer.Tick += (sender, e) =>
            {
                // The box is matched by its type name, and its text is read from a non-public
                // field by reflection.
                foreach (Form open in Application.OpenForms)
                    if (open.GetType().Name == "MessageBoxForm")
                    {
                        message = (string)open.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(open);
                        open.Close();
                        break;
                    }
            };
            form.Show();
            form.txtIPAddress.Text = address;
            // The timer is started before the click, which returns only once any message box
            // closes, so its ticks arrive through that box's message loop.
            timer.Start();
            form.btnQuery.PerformClick();
            // Disposing stops the ticks, so this timer cannot close a box opened by a later call.
            timer.Dispose();
            return message;
        }

        [Theory]
        [InlineData("8.8.8.8", "IP Address: 8.8.8.8", "Country Code: US")]
        [InlineData("localhost", "IP Address: 127.0.0.1", "Country Code: -")]
        public void QueryFillsTheBoxWithTheLabelledLines(string address, string first, string country)
        {
            frmMain form = new frmMain();
            Assert.Null(Query(form, address));
            string[] lines = form.txtIPResult.Text.Split(new[] { "\r\n" }, StringSplitOptions.None);
            Assert.Equal(22, lines.Length);
            Assert.Equal(first, lines[0]);
            Assert.Equal(country, lines[2]);
            Assert.Equal("Usage Type: -", lines[20]);
        }

        [Theory]
        [InlineData("", "IP Address cannot be blank.")]
        [InlineData("   ", "IP Address cannot be blank.")]
        [InlineData("999.1.1.1", "Invalid IP Address.")]
        public void BadInputShowsItsMessageAndClearsTheEarlierResult(string address, string expected)
        {
            frmMain form = new frmMain();
            // A good query runs first, so the empty box checked at the end shows that bad input
            // clears the earlier result.
            Query(form, "8.8.8.8");
            Assert.Equal(expected, Query(form, address));
            Assert.Equal("", form.txtIPResult.Text);
        }

        [Fact]
        public void DatabaseProblemsShowTheirMessages()
        {
            File.Move(Database, Database + ".away");
            try
            {
                // With the file gone, the lookup reports it missing, and the form shows this text.
                Assert.Equal("Invalid File Path.", Query(new frmMain(), "8.8.8.8"));
                // Two quoted non-numeric fields make the range parse throw a FormatException, and
                // the form shows that exception's message.
                File.WriteAllText(Database, "\"x\",\"y\"");
                Assert.Equal("Input string was not in a correct format.", Query(new frmMain(), "8.8.8.8"));
            }
            finally
            {
                // The file is deleted first, as File.Move throws when the destination exists.
                File.Delete(Database);
                File.Move(Database + ".away", Database);
            }
        }
    }
}
