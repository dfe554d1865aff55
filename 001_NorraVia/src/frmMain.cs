/*
 * A Windows Forms window looks up an address typed by the user and writes the returned location
 * fields into a multiline text box. Clicking the button clears the results and passes the raw text
 * to Query. Query creates a fresh lookup component on each call, points it at a fixed database
 * file and license file, and branches on the returned status. Any exception is reported in a
 * message box.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace NorraVia
{
	public class frmMain : System.Windows.Forms.Form
	{
		internal System.Windows.Forms.TextBox txtIPResult;
		internal System.Windows.Forms.TextBox txtIPAddress;
		internal System.Windows.Forms.Button btnQuery;
		internal System.Windows.Forms.Label lblIPAddress;
		private System.Windows.Forms.LinkLabel hplIP2Location;

		private System.ComponentModel.Container components = null;

		public frmMain()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Managed resources are released only when disposing is true; the designer container may
		/// still be null because no code here fills it.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		private void InitializeComponent()
		{
			this.txtIPResult = new System.Windows.Forms.TextBox();
			this.txtIPAddress = new System.Windows.Forms.TextBox();
			this.btnQuery = new System.Windows.Forms.Button();
			this.lblIPAddress = new System.Windows.Forms.Label();
			this.hplIP2Location = new System.Windows.Forms.LinkLabel();
			this.SuspendLayout();
			// 
			// txtIPResult
			// 
			this.txtIPResult.Location = new System.Drawing.Point(8, 40);
			this.txtIPResult.Multiline = true;
			this.txtIPResult.Name = "txtIPResult";
			this.txtIPResult.Size = new System.Drawing.Size(336, 352);
			this.txtIPResult.TabIndex = 8;
			this.txtIPResult.Text = "";
			// 
			// txtIPAddress
			// 
			this.txtIPAddress.Location = new System.Drawing.Point(144, 8);
			this.txtIPAddress.Name = "txtIPAddress";
			this.txtIPAddress.TabIndex = 7;
			this.txtIPAddress.Text = "";
			// 
			// btnQuery
			// 
			this.btnQuery.Location = new System.Drawing.Point(248, 8);
			this.btnQuery.Name = "btnQuery";
			this.btnQuery.TabIndex = 6;
			this.btnQuery.Text = "Query";
			this.btnQuery.Click += new System.EventHandler(this.btnQuery_Click);
			// 
			// lblIPAddress
			// 
			this.lblIPAddress.Location = new System.Drawing.Point(8, 8);
			this.lblIPAddress.Name = "lblIPAddress";
			this.lblIPAddress.Size = new System.Drawing.Size(144, 23);
			this.lblIPAddress.TabIndex = 5;
			this.lblIPAddress.Text = "IP Address/Domain Name:";
			// 
			// hplIP2Location
			// 
			this.hplIP2Location.Location = new System.Drawing.Point(8, 408);
			this.hplIP2Location.Name = "hplIP2Location";
			this.hplIP2Location.Size = new System.Drawing.Size(248, 23);
			this.hplIP2Location.TabIndex = 9;
			this.hplIP2Location.TabStop = true;
			this.hplIP2Location.Text = "http://www.geolookup.example";
			this.hplIP2Location.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.hplIP2Location_LinkClicked);
			// 
			// frmMain
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(352, 438);
			this.Controls.Add(this.hplIP2Location);
			this.Controls.Add(this.txtIPResult);
			this.Controls.Add(this.txtIPAddress);
			this.Controls.Add(this.btnQuery);
			this.Controls.Add(this.lblIPAddress);
			this.Name = "frmMain";
			this.Text = "IP2Location Component C# Sample Code";
			this.ResumeLayout(false);
		}

		/// <summary>
		/// Windows Forms needs a single-threaded apartment on the UI thread, so the entry point is
		/// marked for it.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			Application.Run(new frmMain());
		}

		private void btnQuery_Click(object sender, System.EventArgs e)
		{
			// Query only appends lines, so without this clear a second lookup would pile its
			// fields under the first result.
			txtIPResult.Text = "";

			Query(txtIPAddress.Text);
		}

		private void Query(string strIPAddress)
		{
			IP2Location.IPResult ipr = new IP2Location.IPResult();
			IP2Location.Component ip2loc = new IP2Location.Component();

			try
			{
				// Only the exact empty string is caught here; whitespace-only input goes on to the
				// component, and its status decides the message.
				if (strIPAddress != "")
				{
					ip2loc.IPDatabasePath = @"C:\Program Files\IP2Location\IP-COUNTRY-SAMPLE.BIN";
					ip2loc.IPLicensePath = @"C:\Program Files\IP2Location\License.key";
					
					ipr = ip2loc.IPQuery(strIPAddress);

					// The status is compared by its string form, so each case label must match the
					// status name exactly; any other status shows nothing.
					switch (ipr.Status.ToString())
					{
						case "OK":
							txtIPResult.AppendText("IP Address: " + ipr.IPAddress + "\r\n");
							txtIPResult.AppendText("City: " + ipr.City + "\r\n");
							txtIPResult.AppendText("Country Code: " + ipr.CountryShort + "\r\n");
							txtIPResult.AppendText("Country Name: " + ipr.CountryLong + "\r\n");
							txtIPResult.AppendText("Postal Code: " + ipr.ZipCode + "\r\n");
							txtIPResult.AppendText("Domain Name: " + ipr.DomainName + "\r\n");
							txtIPResult.AppendText("ISP Name: " + ipr.InternetServiceProvider + "\r\n");
							txtIPResult.AppendText("Latitude: " + ipr.Latitude + "\r\n");
							txtIPResult.AppendText("Longitude: " + ipr.Longitude + "\r\n");
							txtIPResult.AppendText("Region: " + ipr.Region + "\r\n");
							txtIPResult.AppendText("Time Zone: " + ipr.TimeZone + "\r\n");
							txtIPResult.AppendText("Net Speed: " + ipr.NetSpeed + "\r\n");
							txtIPResult.AppendText("IDD Code: " + ipr.IDDCode + "\r\n");
							txtIPResult.AppendText("Area Code: " + ipr.AreaCode + "\r\n");
							txtIPResult.AppendText("Weather Station Code: " + ipr.WeatherStationCode + "\r\n");
							txtIPResult.AppendText("Weather Station Name: " + ipr.WeatherStationName + "\r\n");
							txtIPResult.AppendText("MCC: " + ipr.MCC + "\r\n");
							txtIPResult.AppendText("MNC: " + ipr.MNC + "\r\n");
							txtIPResult.AppendText("Mobile Brand: " + ipr.MobileBrand + "\r\n");
							txtIPResult.AppendText("Elevation: " + ipr.Elevation + "\r\n");
							txtIPResult.AppendText("Usage Type: " + ipr.UsageType + "\r\n");
							break;
						case "EMPTY_IP_ADDRESS":
							MessageBox.Show("IP Address cannot be blank.");
							break;
						case "INVALID_IP_ADDRESS":
							MessageBox.Show("Invalid IP Address."); 
							break;
						case "MISSING_FILE":
							MessageBox.Show("Invalid File Path."); 
							break;
					}
				}
				else
				{
					MessageBox.Show("IP Address cannot be blank."); 
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message);
			}
			finally
			{
				ipr = null;
				ip2loc = null;
			}
		}

		private void hplIP2Location_LinkClicked(object sender, System.Windows.Forms.LinkLabelLinkClickedEventArgs e)
		{
			// Starts a process for a fixed address rather than reading the clicked link's text.
			System.Diagnostics.Process.Start("http://www.geolookup.example");
		}
	}
}
