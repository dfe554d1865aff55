/*
 * Runs an IP2Location lookup for the address typed on the page and shows the result. A button
 * click clears the result box and passes the typed text to Query. Query points the lookup
 * component at a fixed database file and license file, queries the address, and branches on the
 * returned status. On success it lists every result field in the result box. On failure it writes
 * a message straight into the response instead.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

namespace BradaDex
{
    public class _Default : System.Web.UI.Page
    {
        protected TextBox txtIPAddress;
        protected Button btnQuery;
        protected TextBox txtIPResult;

        #region Events

        protected void Page_Load(object sender, EventArgs e)
        {
        }

        protected override void OnInit(EventArgs e)
        {
            // Handlers are attached before base.OnInit runs, so the Click and Load subscriptions
            // exist before those events can fire.
            this.InitializeComponent();
            base.OnInit(e);
        }

        private void InitializeComponent()
        {
            this.btnQuery.Click += new System.EventHandler(this.btnQuery_Click);
            this.Load += new System.EventHandler(this.Page_Load);

        }

        private void btnQuery_Click(object sender, System.EventArgs e)
        {

            // Query appends each field with +=, so without this reset a second lookup would add
            // its lines below the previous result.
            this.txtIPResult.Text = "";
            this.Query(this.txtIPAddress.Text);

        }

        #endregion Events

        #region Methods

        /// <summary>
        /// Results and errors take separate routes: field values go to the result box, while status
        /// messages and exception messages are written directly to the response.
        /// </summary>
        private void Query(string strIPAddress)
        {
            IP2Location.IPResult IPResult = new IP2Location.IPResult();
            IP2Location.Component IPLookup = new IP2Location.Component();
            
            try
            {
                // Only the exact empty string is caught here. A whitespace-only entry is passed on
                // to IPQuery.
                if (strIPAddress != "")
                {
                    // Both paths are absolute server paths and must be set before IPQuery is
                    // called.
                    IPLookup.IPDatabasePath = @"C:\Program Files\IP2Location\IP-COUNTRY-SAMPLE.BIN";
                    IPLookup.IPLicensePath = @"C:\Program Files\IP2Location\License.key";
                    IPResult = IPLookup.IPQuery(strIPAddress);
                    // Statuses other than the four listed cases match no branch, so the page shows
                    // no output and no message for them.
                    switch (IPResult.Status.ToString())
                    {
                        case "OK":
                            // String concatenation turns a null field into empty text, so a
                            // missing value appears as a bare label, such as "City: ".
                            this.txtIPResult.Text += "IP Address: " + IPResult.IPAddress + "\n";
                            this.txtIPResult.Text += "City: " + IPResult.City + "\n";
                            this.txtIPResult.Text += "Country Code: " + IPResult.CountryShort + "\n";
                            this.txtIPResult.Text += "Country Name: " + IPResult.CountryLong + "\n";
                            this.txtIPResult.Text += "Postal Code: " + IPResult.ZipCode + "\n";
                            this.txtIPResult.Text += "Domain Name: " + IPResult.DomainName + "\n";
                            this.txtIPResult.Text += "ISP Name: " + IPResult.InternetServiceProvider + "\n";
                            this.txtIPResult.Text += "Latitude: " + IPResult.Latitude + "\n";
                            this.txtIPResult.Text += "Longitude: " + IPResult.Longitude + "\n";
                            this.txtIPResult.Text += "Region: " + IPResult.Region + "\n";
                            this.txtIPResult.Text += "Time Zone: " + IPResult.TimeZone + "\n";
                            this.txtIPResult.Text += "Net Speed: " + IPResult.NetSpeed + "\n";
                            this.txtIPResult.Text += "IDD Code: " + IPResult.IDDCode + "\n";
                            this.txtIPResult.Text += "Area Code: " + IPResult.AreaCode + "\n";
                            this.txtIPResult.Text += "Weather Station Code: " + IPResult.WeatherStationCode + "\n";
                            this.txtIPResult.Text += "Weather Station Name: " + IPResult.WeatherStationName + "\n";
                            this.txtIPResult.Text += "MCC: " + IPResult.MCC + "\n";
                            this.txtIPResult.Text += "MNC: " + IPResult.MNC + "\n";
                            this.txtIPResult.Text += "Mobile Brand: " + IPResult.MobileBrand + "\n";
                            this.txtIPResult.Text += "Elevation: " + IPResult.Elevation + "\n";
                            this.txtIPResult.Text += "Usage Type: " + IPResult.UsageType + "\n";
                            break;
                        // The result box stays empty here because it was cleared in the click
                        // handler.
                        case "EMPTY_IP_ADDRESS":
                            Response.Write("IP Address cannot be blank.");
                            break;
                        case "INVALID_IP_ADDRESS":
                            Response.Write("Invalid IP Address.");
                            break;
                        case "MISSING_FILE":
                            Response.Write("Invalid Database Path.");
                            break;
                    }
                }
                else
                {
                    Response.Write("IP Address cannot be blank.");
                }
            }
            catch (Exception Exc)
            {
                // An exception thrown while setting the paths or querying is reported only as its
                // message text, written to the response.
                Response.Write(Exc.Message);
            }
            finally
            {
                IPResult = null;
                IPLookup = null;
            }
        }

        #endregion Methods
    }
}
