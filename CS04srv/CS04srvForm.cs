/*
 * Opens a window whose list box is handed to ListComment, then listens on TCP port 2004 and
 * publishes CSlist as a remote object named "TheCSlist". Double-clicking the list clears it.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

using System.Runtime.Remoting;
using CS04list;

namespace CS04srv 
{
	public class CS04srvForm : System.Windows.Forms.Form
	{
		private System.Windows.Forms.ListBox SrvListBox;
		private System.ComponentModel.Container components = null;

		public CS04srvForm()
		{
			InitializeComponent();
			// Passes the list box to ListComment before the remote object is published.
			ListComment.SetListBox( SrvListBox );

			System.Runtime.Remoting.Channels.Tcp.TcpServerChannel channel = 
			    new System.Runtime.Remoting.Channels.Tcp.TcpServerChannel( 2004 );

			// Singleton mode means all client calls share one CSlist instance.
			System.Runtime.Remoting.Channels.ChannelServices.RegisterChannel( channel );

//			リモートオブジェクトの公開 2004/2/26
			RemotingConfiguration.RegisterWellKnownServiceType(
				typeof(CSlist),
				"TheCSlist",
				WellKnownObjectMode.Singleton
				);
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows フォーム デザイナで生成されたコード 
		private void InitializeComponent()
		{
			this.SrvListBox = new System.Windows.Forms.ListBox();
			this.SuspendLayout();
			// 
			// SrvListBox
			// 
			this.SrvListBox.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right);
			this.SrvListBox.ItemHeight = 12;
			this.SrvListBox.Location = new System.Drawing.Point(2, 0);
			this.SrvListBox.Name = "SrvListBox";
			this.SrvListBox.Size = new System.Drawing.Size(287, 268);
			this.SrvListBox.TabIndex = 0;
			this.SrvListBox.DoubleClick += new System.EventHandler(this.SrvListBox_DoubleClick);
			// 
			// CS04srvForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 12);
			this.ClientSize = new System.Drawing.Size(292, 277);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.SrvListBox});
			this.Name = "CS04srvForm";
			this.Text = "CS04srv";
			this.ResumeLayout(false);

		}
		#endregion

		[STAThread]
		static void Main() 
		{
			Application.Run(new CS04srvForm());

		}

		/// <summary>
		/// Empties the displayed list.
		/// </summary>
		private void SrvListBox_DoubleClick(object sender, System.EventArgs e)
		{
			SrvListBox.Items.Clear();
		
		}
	}
}
