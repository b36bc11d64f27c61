/*
 * Drives Form1 from code instead of real input: Shown opens a form and lets it paint, Raise calls
 * a protected handler such as OnKeyDown or a timer's OnTick by reflection, and OnScreen reads a
 * pixel back from the screen.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace moving_ball.Tests
{
	public class Form1Tests
	{
		private const BindingFlags Hidden = BindingFlags.NonPublic | BindingFlags.Instance;

		private static Form1 Shown()
		{
			var form = new Form1();
			form.Show();
			Application.DoEvents();
			return form;
		}

		private static void Raise(object target, string method, EventArgs e)
		{
			target.GetType().GetMethod(method, Hidden).Invoke(target, new object[] { e });
		}

		/// <summary>
		/// Reads the real screen, so it sees the form only if the form is visible and nothing
		/// covers it at that client point.
		/// </summary>
		private static Color OnScreen(Form1 form, int x, int y)
		{
			using (var shot = new Bitmap(1, 1))
			{
				using (var g = Graphics.FromImage(shot))
					g.CopyFromScreen(form.PointToScreen(new Point(x, y)), Point.Empty, new Size(1, 1));
				return shot.GetPixel(0, 0);
			}
		}

		[Fact]
		public void Start_OpensTheNewmovementWindow()
		{
			var app = new My.MyApplication();
			// Both members are protected, so reflection reaches them without running the
			// application.
			typeof(My.MyApplication).GetMethod("OnCreateMainForm", Hidden).Invoke(app, null);
			using (var form = Assert.IsType<Form1>(app.GetType().BaseType.GetProperty("MainForm", Hidden).GetValue(app)))
			{
				form.Show();
				Assert.Equal("newmovement 0.4", form.Text);
				Assert.True(form.Visible);
			}
		}

		[Fact]
		public void Move_ArrowKeyRunsItsTimer_EachTickStepsFiveAndDrawsTheSprite()
		{
			using (var form = Shown())
			{
				Raise(form, "OnKeyDown", new KeyEventArgs(Keys.Right));
				Assert.True(form.tright.Enabled);
				Raise(form, "OnKeyUp", new KeyEventArgs(Keys.Right));
				Assert.False(form.tright.Enabled);
				// Ticks raised by hand still move the ball after key-up has stopped the timer: two
				// steps of five give x = 10, so the sprite's corner is expected at (30, 20).
				Raise(form.tright, "OnTick", EventArgs.Empty);
				Raise(form.tright, "OnTick", EventArgs.Empty);
				Assert.Equal("x = 10 // y = 0", form.Label1.Text);
				Assert.Equal(My.Resources.Resources.dig_r0.GetPixel(0, 0).ToArgb(), OnScreen(form, 30, 20).ToArgb());
				Assert.Equal(Color.White.ToArgb(), OnScreen(form, 7, 20).ToArgb());
			}
		}

		[Fact]
		public void Move_EachDirectionMovesItsCoordinateAndDrawsItsSprite()
		{
			using (var form = Shown())
			{
				// Each step starts where the last ended: down, right, up and left trace a
				// five-pixel square back to (0, 0), with the sprite's corner expected at (20 + x,
				// 20 + y).
				var steps = new[]
				{
					Tuple.Create(Keys.Down, form.tdown, "x = 0 // y = 5", My.Resources.Resources.dig_dr0, 20, 25),
					Tuple.Create(Keys.Right, form.tright, "x = 5 // y = 5", My.Resources.Resources.dig_r0, 25, 25),
					Tuple.Create(Keys.Up, form.tup, "x = 5 // y = 0", My.Resources.Resources.fly_r0, 25, 20),
					Tuple.Create(Keys.Left, form.tleft, "x = 0 // y = 0", My.Resources.Resources.dig_l0, 20, 20),
				};
				foreach (var step in steps)
				{
					Raise(form, "OnKeyDown", new KeyEventArgs(step.Item1));
					Assert.True(step.Item2.Enabled);
					Raise(form, "OnKeyUp", new KeyEventArgs(step.Item1));
					Raise(step.Item2, "OnTick", EventArgs.Empty);
					Assert.Equal(step.Item3, form.Label1.Text);
					Assert.Equal(step.Item4.GetPixel(0, 0).ToArgb(), OnScreen(form, step.Item5, step.Item6).ToArgb());
				}
			}
		}
	}
}
