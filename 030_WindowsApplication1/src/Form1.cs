/*
 * Shows a small Windows Forms window whose load handler displays a series of message boxes before
 * the form appears, and closes the form if the user answers No. Main runs the message loop with
 * one Form1, and the constructor wires the Load handler, so the dialogs run once when the form
 * first loads.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace WindowsApplication1
{
	public partial class Form1 : System.Windows.Forms.Form
	{
		public static void Main()
		{
			System.Windows.Forms.Application.Run(new Form1());
		}
		
		public Form1()
		{
			// This only subscribes the handler; the dialogs appear later, when the form first
			// loads.
			this.Load += new System.EventHandler(this.Form1_Load);
			InitializeComponent();
		}
		
		protected override void Dispose( bool disposing)
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		
		private void InitializeComponent()
		{
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(292, 273);
			this.Name = "Form1";
			this.Text = "Form1";
		}

		private void Form1_Load(object sender, System.EventArgs e)
		{
			//Setup the information that will be 
			//   used in the message boxes.
			string strHello;
			string strRequest;
			string strDialogTitle;

			strHello = "Hello, from WindowsApplication1";
			strRequest = "Show form?";
			strDialogTitle = "Show Form Message Box";


			// Show a message box. 
			Microsoft.VisualBasic.Interaction.MsgBox(strHello, Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);

			// Show a message box. 
			MessageBox.Show(strHello);
			//2) Show another Message Box that allows for custom text, title, and buttons.
			if (MessageBox.Show(strRequest, strDialogTitle, MessageBoxButtons.YesNoCancel) == DialogResult.No)
			{
				// Only No reaches here; Yes and Cancel both go to the else branch and the form is
				// shown.
				Microsoft.VisualBasic.Interaction.MsgBox("Click 'OK' to exit.", Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
				this.Close();
			}
			else
			{
				Microsoft.VisualBasic.Interaction.MsgBox("Click 'OK' to show form.", 
					Microsoft.VisualBasic.MsgBoxStyle.OkOnly, null);
			}

		}
	}
}
