using Microsoft.VisualBasic;
using System.Diagnostics;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace moving_ball
{
	[Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class Form1 : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;
		[System.Runtime.CompilerServices.AccessedThroughProperty("Label1")]
		private System.Windows.Forms.Label _Label1;
		[System.Runtime.CompilerServices.AccessedThroughProperty("tdown")]
		private System.Windows.Forms.Timer _tdown;
		[System.Runtime.CompilerServices.AccessedThroughProperty("tup")]
		private System.Windows.Forms.Timer _tup;
		[System.Runtime.CompilerServices.AccessedThroughProperty("tleft")]
		private System.Windows.Forms.Timer _tleft;
		[System.Runtime.CompilerServices.AccessedThroughProperty("tright")]
		private System.Windows.Forms.Timer _tright;
		[System.Diagnostics.DebuggerNonUserCode()]
		public Form1()
		{
			KeyUp += Form1_KeyUp;
			KeyDown += Form1_KeyDown;
			__ENCAddToList(this);
			InitializeComponent();
		}
		private static System.Collections.Generic.List<System.WeakReference> __ENCList = new System.Collections.Generic.List<System.WeakReference>();
		[System.Diagnostics.DebuggerNonUserCode()]
		private static void __ENCAddToList(object value)
		{
			var list = __ENCList;
			lock (list)
			{
				if (__ENCList.Count == __ENCList.Capacity)
				{
					// Compact the list to remove items that have been GCed
					int num = 0;
					var loopTo = __ENCList.Count - 1;
					for (int i = 0; i <= loopTo; i++)
					{
						var tw = __ENCList[i];
						if (tw.IsAlive)
						{
							if (i != num)
							{
								__ENCList[num] = __ENCList[i];
							}

							num += 1;
						}
					}

					__ENCList.RemoveRange(num, __ENCList.Count - num);
					__ENCList.Capacity = __ENCList.Count;
				}

				__ENCList.Add(new System.WeakReference(value));
			}
		}

		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
					components.Dispose();
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.Label1 = new System.Windows.Forms.Label();
			this.tdown = new System.Windows.Forms.Timer(this.components);
			this.tup = new System.Windows.Forms.Timer(this.components);
			this.tleft = new System.Windows.Forms.Timer(this.components);
			this.tright = new System.Windows.Forms.Timer(this.components);
			this.SuspendLayout();
			// 
			// Label1
			// 
			this.Label1.AutoSize = true;
			this.Label1.Location = new System.Drawing.Point(13, 477);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(39, 13);
			this.Label1.TabIndex = 0;
			this.Label1.Text = "Label1";
			// 
			// Form1
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6.0F, 13.0F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.SaddleBrown;
			this.ClientSize = new System.Drawing.Size(606, 502);
			this.Controls.Add(this.Label1);
			this.DoubleBuffered = true;
			this.Name = "Form1";
			this.Text = "newmovement 0.4";
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		internal virtual System.Windows.Forms.Label Label1
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _Label1;
			}
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				_Label1 = value;
			}
		}

		internal virtual System.Windows.Forms.Timer tdown
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _tdown;
			}
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				EventHandler val = tdown_Tick;
				if (_tdown != null)
				{
					_tdown.Tick -= val;
				}

				_tdown = value;
				if (_tdown != null)
				{
					_tdown.Tick += val;
				}
			}
		}

		internal virtual System.Windows.Forms.Timer tup
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _tup;
			}
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				EventHandler val = tup_Tick;
				if (_tup != null)
				{
					_tup.Tick -= val;
				}

				_tup = value;
				if (_tup != null)
				{
					_tup.Tick += val;
				}
			}
		}

		internal virtual System.Windows.Forms.Timer tleft
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _tleft;
			}
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				EventHandler val = tleft_Tick;
				if (_tleft != null)
				{
					_tleft.Tick -= val;
				}

				_tleft = value;
				if (_tleft != null)
				{
					_tleft.Tick += val;
				}
			}
		}

		internal virtual System.Windows.Forms.Timer tright
		{
			[System.Diagnostics.DebuggerNonUserCode()]
			get
			{
				return _tright;
			}
			[System.Diagnostics.DebuggerNonUserCode(), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			set
			{
				EventHandler val = tright_Tick;
				if (_tright != null)
				{
					_tright.Tick -= val;
				}

				_tright = value;
				if (_tright != null)
				{
					_tright.Tick += val;
				}
			}
		}
	}
}
