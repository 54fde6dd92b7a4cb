// Stand-in for the audio editor ActiveX control: its Transform object, effects computed on the samples of the selection (or the whole sound).
using System;
using System.Linq;
using MibeLix;

namespace AudioEditorStandIn
{
	public class Transform : AudioEditor2Transform
	{
		private readonly AudioEditor ed;

		public Transform(AudioEditor ed) { this.ed = ed; }

		// Runs f on each channel's samples of the range and keeps an undo copy.
		private void Effect(Func<float[], float[]> f)
		{
			var (s, e) = ed.Range();
			var snd = ed.snd;
			int ch = snd.Channels;
			var d = (short[])snd.Data.Clone();
			for (int c = 0; c < ch; c++)
			{
				var x = new float[e - s];
				for (int i = 0; i < x.Length; i++) x[i] = d[(s + i) * ch + c];
				var y = f(x);
				for (int i = 0; i < x.Length; i++) d[(s + i) * ch + c] = Sound.Clamp(y[i]);
			}
			ed.Edit(new Sound { Rate = snd.Rate, Channels = ch, Data = d });
		}

		private void Map(Func<float, int, int, float> f) { Effect(x => x.Select((v, i) => f(v, i, x.Length)).ToArray()); }

		public void Amplify(float Amp) { Map((v, i, n) => v * Amp / 100); }

		public void Silence() { Map((v, i, n) => 0); }

		public void Invert() { Map((v, i, n) => -v); }

		public void Reverse() { Effect(x => x.Reverse().ToArray()); }

		public void Fade(float AmpLeft, float AmpRight) { Map((v, i, n) => v * (AmpLeft + (AmpRight - AmpLeft) * i / n) / 100); }

		public void InsertSilence(int Millisec)
		{
			var snd = ed.snd;
			ed.Insert(new Sound { Rate = snd.Rate, Channels = snd.Channels, Data = new short[(int)((long)Millisec * snd.Rate / 1000) * snd.Channels] }, ed.At(), ed.At());
		}

		// Delay in ms swept by a sine (rate in Hz, phase in cycles); mix and feedback in percent.
		public void Chorus(float DelayRate, float MixDepth, float FeedBackGain, float SweepDepth, float SweepRate, float SweepPhase)
		{
			int rate = ed.snd.Rate;
			Effect(x =>
			{
				var y = new float[x.Length];
				for (int i = 0; i < x.Length; i++)
				{
					double ms = DelayRate + SweepDepth * (1 + Math.Sin(2 * Math.PI * (SweepRate * i / rate + SweepPhase))) / 2;
					int j = i - 1 - (int)(ms * rate / 1000);
					y[i] = x[i] + (j < 0 ? 0 : x[j] * MixDepth / 100 + y[j] * FeedBackGain / 100);
				}
				return y;
			});
		}

		// Second-order high-pass at Frequency Hz; Steepness 100 gives the Butterworth Q.
		public void HighPassFilter(float Frequency, float Steepness)
		{
			double w = 2 * Math.PI * Frequency / ed.snd.Rate, cos = Math.Cos(w), alpha = Math.Sin(w) / (2 * 0.7071 * Steepness / 100), a0 = 1 + alpha;
			double b0 = (1 + cos) / 2 / a0, b1 = -(1 + cos) / a0, a1 = -2 * cos / a0, a2 = (1 - alpha) / a0;
			Effect(x =>
			{
				var y = new float[x.Length];
				double x1 = 0, x2 = 0, y1 = 0, y2 = 0;
				for (int i = 0; i < x.Length; i++)
				{
					double v = b0 * x[i] + b1 * x1 + b0 * x2 - a1 * y1 - a2 * y2;
					x2 = x1; x1 = x[i]; y2 = y1; y1 = v;
					y[i] = (float)v;
				}
				return y;
			});
		}

		// One gain per frequency band from 0 to half the sample rate; windowed FFT blocks, overlap-added.
		public void FFTFilter(ref Array FFTArray)
		{
			var g = (float[])FFTArray;
			int n = g.Length * 2;
			var cs = Enumerable.Range(0, n / 2).Select(k => Math.Cos(2 * Math.PI * k / n)).ToArray();
			var sn = Enumerable.Range(0, n / 2).Select(k => Math.Sin(2 * Math.PI * k / n)).ToArray();
			var win = Enumerable.Range(0, n).Select(k => 0.5 - 0.5 * Math.Cos(2 * Math.PI * k / n)).ToArray();
			Effect(x =>
			{
				var y = new float[x.Length];
				for (int p = -n / 2; p < x.Length; p += n / 2)
				{
					var re = new double[n];
					var im = new double[n];
					for (int k = 0; k < n; k++) re[k] = p + k >= 0 && p + k < x.Length ? x[p + k] * win[k] : 0;
					Fft(re, im, cs, sn, false);
					for (int k = 0; k < n; k++) { float a = g[Math.Min(k <= n / 2 ? k : n - k, g.Length - 1)]; re[k] *= a; im[k] *= a; }
					Fft(re, im, cs, sn, true);
					for (int k = 0; k < n; k++) if (p + k >= 0 && p + k < x.Length) y[p + k] += (float)re[k];
				}
				return y;
			});
		}

		private static void Fft(double[] re, double[] im, double[] cs, double[] sn, bool inverse)
		{
			int n = re.Length;
			for (int i = 1, j = 0; i < n; i++)
			{
				int bit = n >> 1;
				for (; (j & bit) != 0; bit >>= 1) j ^= bit;
				j ^= bit;
				if (i < j) { (re[i], re[j]) = (re[j], re[i]); (im[i], im[j]) = (im[j], im[i]); }
			}
			for (int len = 2; len <= n; len <<= 1)
				for (int i = 0; i < n; i += len)
					for (int k = 0; k < len / 2; k++)
					{
						double wr = cs[k * (n / len)], wi = inverse ? sn[k * (n / len)] : -sn[k * (n / len)];
						int a = i + k, b = a + len / 2;
						double xr = re[b] * wr - im[b] * wi, xi = re[b] * wi + im[b] * wr;
						re[b] = re[a] - xr; im[b] = im[a] - xi; re[a] += xr; im[a] += xi;
					}
			if (inverse) for (int i = 0; i < n; i++) { re[i] /= n; im[i] /= n; }
		}

		public void Resample(float Rate) { throw new NotImplementedException(); }
		public void PitchShift(float Rate) { throw new NotImplementedException(); }
		public void TimeStretch(float Rate) { throw new NotImplementedException(); }
		public void AddNoise(float dbNoiseLevel, int NoiseType) { throw new NotImplementedException(); }
		public void Trim(float dbTrimLevel, float FadeTime, TrimConstants TrimParam = TrimConstants.TRIM_BOTH) { throw new NotImplementedException(); }
		public void DeleteSilence(float dbThreshold, float AttackTime, float ReleaseTime) { throw new NotImplementedException(); }
		public void MixStereoChannels(float LLAmp, float LRAmp, float RLAmp, float RRAmp) { throw new NotImplementedException(); }
		public void Normalize(float Normalization, bool DCBiasAdjust) { throw new NotImplementedException(); }
		public void Vibrato(float SweepDepth, float SweepFrequency, float SweepPhase) { throw new NotImplementedException(); }
		public void Envelope(ref Array EnvelopeArray) { throw new NotImplementedException(); }
		public void Compressor(float dbThreshold, float CompressionRate, float RMSTime) { throw new NotImplementedException(); }
		public void Expander(float dbThreshold, float ExpansionRate, float RMSTime) { throw new NotImplementedException(); }
		public void Delay(float DelayTime, float MixDepth, float FeedBackGain) { throw new NotImplementedException(); }
		public void Flanger(float DelayRate, float MixDepth, float FeedBackGain, float SweepDepth, float SweepRate, float SweepPhase) { throw new NotImplementedException(); }
		public void Phaser(float DelayTime, float MixDepth, float FeedBackGain) { throw new NotImplementedException(); }
		public void Reverb(float DelayTime, float MixDepth, float FeedBackGain, float ReverbrationGain, float ReverbrationFrequency, int nTapDelay) { throw new NotImplementedException(); }
		public void LowPassFilter(float Frequency, float Steepness) { throw new NotImplementedException(); }
		public void BandPassFilter(float Frequency, float Steepness) { throw new NotImplementedException(); }
		public void NotchFilter(float Frequency, float Steepness) { throw new NotImplementedException(); }
		public void PeakEQFilter(float dbGain, float Frequency, float Steepness) { throw new NotImplementedException(); }
		public void LowShelfFilter(float dbGain, float Frequency, float Steepness) { throw new NotImplementedException(); }
		public void HighShelfFilter(float dbGain, float Frequency, float Steepness) { throw new NotImplementedException(); }
		public void Equalizer(ref Array dbGainArray, ref Array FreqArray) { throw new NotImplementedException(); }
		public void FIRFilter(ref Array FreqArray, ref Array dbGainArray, ref Array WeightArray, int Quality) { throw new NotImplementedException(); }
	}
}
