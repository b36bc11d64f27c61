/*
 * Moves a 40-pixel sprite over the form with the arrow keys. Pressing a key starts that
 * direction's timer and releasing it stops it. Each tick steps one coordinate by 5 pixels, records
 * the direction and calls locupdate, which erases the last drawn square and draws the direction's
 * image at the new spot. Two timers can run together, giving diagonal moves.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace moving_ball
{
	public partial class Form1
	{
		private string direction;
		private string prevdir;
		private int xloc;
		private int yloc;
		private int prexloc;
		private int preyloc;
		private void locupdate()
		{
			Label1.Text = "x = " + xloc + " // y = " + yloc;
			switch (direction)
			{
				case "down":
					{
						// Clears the square saved by the previous call, then draws at the new
						// position; a right tick from x=0 to x=5 whites out 0–40 and redraws 5–45.
						using (Graphics graphics = CreateGraphics()) graphics.FillRectangle(Brushes.White, prexloc, preyloc, 40, 40);
						using (Graphics graphics = CreateGraphics()) graphics.DrawImage(My.Resources.Resources.dig_dr0, xloc, yloc, 40, 40);
						break;
					}

				case "left":
					{
						using (Graphics graphics = CreateGraphics()) graphics.FillRectangle(Brushes.White, prexloc, preyloc, 40, 40);
						using (Graphics graphics = CreateGraphics()) graphics.DrawImage(My.Resources.Resources.dig_l0, xloc, yloc, 40, 40);
						break;
					}

				case "right":
					{
						using (Graphics graphics = CreateGraphics()) graphics.FillRectangle(Brushes.White, prexloc, preyloc, 40, 40);
						using (Graphics graphics = CreateGraphics()) graphics.DrawImage(My.Resources.Resources.dig_r0, xloc, yloc, 40, 40);
						break;
					}

				case "up":
					{
						using (Graphics graphics = CreateGraphics()) graphics.FillRectangle(Brushes.White, prexloc, preyloc, 40, 40);
						using (Graphics graphics = CreateGraphics()) graphics.DrawImage(My.Resources.Resources.fly_r0, xloc, yloc, 40, 40);
						break;
					}
			}
			// Saving the position here is what lets the next call erase the right square.
			prevdir = direction;
			prexloc = xloc;
			preyloc = yloc;
		}

		private void Form1_KeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Down)
				tdown.Start();
			if (e.KeyCode == Keys.Up)
				tup.Start();
			if (e.KeyCode == Keys.Left)
				tleft.Start();
			if (e.KeyCode == Keys.Right)
				tright.Start();
		}

		private void Form1_KeyUp(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Down)
				tdown.Stop();
			if (e.KeyCode == Keys.Up)
				tup.Stop();
			if (e.KeyCode == Keys.Left)
				tleft.Stop();
			if (e.KeyCode == Keys.Right)
				tright.Stop();
		}

		private void tdown_Tick(object sender, EventArgs e)
		{
			// No bounds check keeps the sprite on the form; checked makes an int overflow throw
			// instead of wrapping.
			checked { yloc += 5; }
			direction = "down";
			locupdate();
		}

		private void tup_Tick(object sender, EventArgs e)
		{
			checked { yloc -= 5; }
			direction = "up";
			locupdate();
		}

		private void tleft_Tick(object sender, EventArgs e)
		{
			checked { xloc -= 5; }
			direction = "left";
			locupdate();
		}

		private void tright_Tick(object sender, EventArgs e)
		{
			checked { xloc += 5; }
			direction = "right";
			locupdate();
		}
	}
}
