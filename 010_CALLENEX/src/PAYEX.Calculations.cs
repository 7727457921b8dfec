using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Security.Cryptography;
using System.Text;
using System.Text.RegularExpressions;
using System.Windows.Forms;
namespace CALLENEX
{
	public partial class PAYEX : PAYEX._PAYEX
	{
		/// <summary>
		/// Works out employer NI on holiday pay using category "A". It saves every NI figure that
		/// NIC overwrites and restores them afterwards, so the period's own NI results are left
		/// unchanged. Only NICErHol keeps the result.
		/// </summary>
		public void NICHOLIDAY()
		{
			ProjectData.ClearProjectError();
			try
			{
				this.REGCHECK();
				// PAYErr 99 from REGCHECK means the registration check failed, so nothing is
				// calculated.
				if (this.PAYErr == 99)
				{
					return;
				}
				decimal totNI = this.TotNI;
				decimal nIEE = this.NIEE;
				decimal nIER = this.NIER;
				string nICode = this.NICode;
				short nIContOut = this.NIContOut;
				decimal nIEeRebate = this.NIEeRebate;
				decimal nIErRebate = this.NIErRebate;
				decimal eeT2ErTEarn = this.EeT2ErTEarn;
				decimal erT2UELEarn = this.ErT2UELEarn;
				// Forced category "A" with no contracted-out amount. The real category is put back
				// after the call.
				this.NICode = "A";
				this.NIContOut = 0;
				this.NIC();
				// NICErHol is only set when NIC succeeds. On failure it keeps its previous value,
				// but the saved figures are still restored.
				if (this.PAYErr == 0)
				{
					this.NICErHol = this.NIER;
				}
				this.TotNI = totNI;
				this.NIEE = nIEE;
				this.NIER = nIER;
				this.NICode = nICode;
				this.NIContOut = nIContOut;
				this.NIEeRebate = nIEeRebate;
				this.NIErRebate = nIErRebate;
				this.EeT2ErTEarn = eeT2ErTEarn;
				this.ErT2UELEarn = erT2UELEarn;
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
		}

		public void PensionCalculation(ref bool vblnMainPension, ref string vstrSchemeTypeLetter, ref bool vblnEePensionPercentage, ref double vdblEePensionPercentage, ref double vdblEePensionValue, ref bool vblnErPensionPercentage, ref double vdblErPensionPercentage, ref double vdblErPensionValue, ref bool vblnEeGrossLessBasicRateTax, ref bool vblnErGrossLessBasicRateTax, ref bool vblnEeCalcBetweenLELandUAP, ref bool vblnErCalcBetweenLELandUAP, ref bool vblnEeCalcBetweenLELandUEL, ref bool vblnErCalcBetweenLELandUEL)
		{
			ProjectData.ClearProjectError();
			try
			{
				// Half a penny, added before truncating to pence, so amounts round half up. For
				// example, 1234.56 × 5 / 100 = 61.728, plus 0.005 gives 61.733, which truncates to
				// 61.73.
				decimal decHalfPenny = 0.005m;
				vstrSchemeTypeLetter = Strings.UCase(vstrSchemeTypeLetter);
				this.PAYErr = 0;
				string strSchemeTypeLetter = vstrSchemeTypeLetter;
				if (Operators.CompareString(strSchemeTypeLetter, "A", false) == 0)
				{
					// A zero PercFlag means the contribution is a percentage of pensionable pay.
					// Otherwise it is a fixed amount per week, multiplied by PensWks with the
					// weeks truncated to a whole number.
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens1 = decimal.Multiply(this.Pens1EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens1ErPerc == 0m)
					{
						this.ErPens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1ErCont), 100m);
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.ErPens1 = decimal.Multiply(this.Pens1ErCont, (decimal)((int)this.PensWks));
					}
				}
				else if (Operators.CompareString(strSchemeTypeLetter, "B", false) == 0)
				{
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens1 = decimal.Multiply(this.Pens1EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens1ErPerc == 0m)
					{
						this.ErPens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1ErCont), 100m);
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.ErPens1 = decimal.Multiply(this.Pens1ErCont, (decimal)((int)this.PensWks));
					}
				}
				else if (Operators.CompareString(strSchemeTypeLetter, "C", false) == 0)
				{
					this.COMP();
				}
				else if (Operators.CompareString(strSchemeTypeLetter, "D", false) == 0)
				{
					this.COMP();
					// Keep the COMP results as rebates, then add them on top of the scheme's own
					// rates.
					this.EeRebate = this.EePens1;
					this.ErRebate = this.ErPens1;
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens1 = decimal.Multiply(this.Pens1EeCont, (decimal)((int)this.PensWks));
					}
					this.EePens1 = decimal.Add(this.EePens1, this.EeRebate);
					if (this.Pens1ErPerc == 0m)
					{
						this.ErPens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1ErCont), 100m);
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.ErPens1 = decimal.Multiply(this.Pens1ErCont, (decimal)((int)this.PensWks));
					}
					this.ErPens1 = decimal.Add(this.ErPens1, this.ErRebate);
					// When Pens1ErPays is set, the employer takes over the employee's rebate
					// share.
					if (this.Pens1ErPays != 0m)
					{
						this.EePens1 = decimal.Subtract(this.EePens1, this.EeRebate);
						this.ErPens1 = decimal.Add(this.ErPens1, this.EeRebate);
					}
				}
				else if (Operators.CompareString(strSchemeTypeLetter, "E", false) == 0)
				{
					this.COMP();
					this.EeRebate = this.EePens1;
					this.ErRebate = this.ErPens1;
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens1 = decimal.Multiply(this.Pens1EeCont, (decimal)((int)this.PensWks));
					}
					// For scheme E, each side pays the larger of its rate-based contribution and
					// its rebate.
					if (decimal.Compare(this.EeRebate, this.EePens1) > 0)
					{
						this.EePens1 = this.EeRebate;
					}
					if (this.Pens1ErPerc == 0m)
					{
						this.ErPens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1ErCont), 100m);
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.ErPens1 = decimal.Multiply(this.Pens1ErCont, (decimal)((int)this.PensWks));
					}
					if (decimal.Compare(this.ErRebate, this.ErPens1) > 0)
					{
						this.ErPens1 = this.ErRebate;
					}
					if (this.Pens1ErPays != 0m)
					{
						this.ErPens1 = decimal.Add(this.ErPens1, this.EeRebate);
					}
				}
				else if (Operators.CompareString(strSchemeTypeLetter, "H", false) == 0 || Operators.CompareString(strSchemeTypeLetter, "I", false) == 0)
				{
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens1 = decimal.Multiply(this.Pens1EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens1ErPerc == 0m)
					{
						this.ErPens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1ErCont), 100m);
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.ErPens1 = decimal.Multiply(this.Pens1ErCont, (decimal)((int)this.PensWks));
					}
				}
				else if (Operators.CompareString(strSchemeTypeLetter, "F", false) == 0)
				{
					if (this.Pens2EePerc == 0m)
					{
						this.EePens2 = decimal.Divide(decimal.Multiply(this.PensPay2, this.Pens2EeCont), 100m);
						this.EePens2 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens2, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens2 = decimal.Multiply(this.Pens2EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens2ErPerc == 0m)
					{
						this.ErPens2 = decimal.Divide(decimal.Multiply(this.PensPay2, this.Pens2ErCont), 100m);
						this.ErPens2 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens2, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.ErPens2 = decimal.Multiply(this.Pens2ErCont, (decimal)((int)this.PensWks));
					}
				}
				else if (Operators.CompareString(strSchemeTypeLetter, "G", false) == 0)
				{
					if (this.Pens2EePerc == 0m)
					{
						this.EePens2 = decimal.Divide(decimal.Multiply(this.PensPay2, this.Pens2EeCont), 100m);
						this.EePens2 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens2, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens2 = decimal.Multiply(this.Pens2EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens2ErPerc == 0m)
					{
						this.ErPens2 = decimal.Divide(decimal.Multiply(this.PensPay2, this.Pens2ErCont), 100m);
						this.ErPens2 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens2, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.ErPens2 = decimal.Multiply(this.Pens2ErCont, (decimal)((int)this.PensWks));
					}
				}
				// Both branches compute the same figures, so NetPayArrangementPens3 makes no
				// difference here. Pension 3 and 4 use PensPay, not PensPay3. No employer figure
				// is worked out for pension 4.
				if (this.NetPayArrangementPens3)
				{
					if (this.Pens3EePerc == 0m)
					{
						this.EePens3 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens3EeCont), 100m);
						this.EePens3 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens3, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens3 = decimal.Multiply(this.Pens3EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens4EePerc == 0m)
					{
						this.EePens4 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens4EeCont), 100m);
						this.EePens4 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens4, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens4 = decimal.Multiply(this.Pens4EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens3ErPerc == 0m)
					{
						this.ErPens3 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens3ErCont), 100m);
						this.ErPens3 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens3, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.ErPens3 = decimal.Multiply(this.Pens3ErCont, (decimal)((int)this.PensWks));
					}
				}
				else
				{
					if (this.Pens3EePerc == 0m)
					{
						this.EePens3 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens3EeCont), 100m);
						this.EePens3 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens3, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens3 = decimal.Multiply(this.Pens3EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens4EePerc == 0m)
					{
						this.EePens4 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens4EeCont), 100m);
						this.EePens4 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens4, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.EePens4 = decimal.Multiply(this.Pens4EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens3ErPerc == 0m)
					{
						this.ErPens3 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens3ErCont), 100m);
						this.ErPens3 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens3, decHalfPenny), 100m)), 100m);
					}
					else
					{
						this.ErPens3 = decimal.Multiply(this.Pens3ErCont, (decimal)((int)this.PensWks));
					}
				}
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// returns the pensionable earnings amount between the Qpensions lower earnings threshold and the upper eranings threshold if provided amount exceeds the lower earnings threshold
		/// </summary>
		/// <param name="vdblPensionablePay"></param>
		/// <returns></returns>
		private double PensionablePayBetweenQEThresholds(double vdblPensionablePay)
		{
			double result = 0.0;
			ProjectData.ClearProjectError();
			double result2 = 0.0;
			try
			{
				this.WorkplacePensions();
				string payFreq = this.PayFreq;
				if (Operators.CompareString(payFreq, "W", false) == 0)
				{
					// Weekly-type thresholds are scaled by PensWks. For example, 2 weeks with a
					// lower threshold of 120 and an upper threshold of 967 gives a band of 240 to
					// 1934. Pay of 1000 gives 760.
					if (vdblPensionablePay >= this.WorkplacePensionQualEarnLETWeekly * (double)this.PensWks)
					{
						if (vdblPensionablePay > this.WorkplacePensionQualEarnUETWeekly * (double)this.PensWks)
						{
							result = (this.WorkplacePensionQualEarnUETWeekly - this.WorkplacePensionQualEarnLETWeekly) * (double)this.PensWks;
						}
						else
						{
							result = vdblPensionablePay - this.WorkplacePensionQualEarnLETWeekly * (double)this.PensWks;
						}
					}
				}
				else if (Operators.CompareString(payFreq, "2", false) == 0)
				{
					if (vdblPensionablePay >= this.WorkplacePensionQualEarnLET2Weekly * (double)this.PensWks)
					{
						if (vdblPensionablePay > this.WorkplacePensionQualEarnUET2Weekly * (double)this.PensWks)
						{
							result = (this.WorkplacePensionQualEarnUET2Weekly - this.WorkplacePensionQualEarnLET2Weekly) * (double)this.PensWks;
						}
						else
						{
							result = vdblPensionablePay - this.WorkplacePensionQualEarnLET2Weekly * (double)this.PensWks;
						}
					}
				}
				else if (Operators.CompareString(payFreq, "4", false) == 0)
				{
					if (vdblPensionablePay >= this.WorkplacePensionQualEarnLET4Weekly * (double)this.PensWks)
					{
						if (vdblPensionablePay > this.WorkplacePensionQualEarnUET4Weekly * (double)this.PensWks)
						{
							result = (this.WorkplacePensionQualEarnUET4Weekly - this.WorkplacePensionQualEarnLET4Weekly) * (double)this.PensWks;
						}
						else
						{
							result = vdblPensionablePay - this.WorkplacePensionQualEarnLET4Weekly * (double)this.PensWks;
						}
					}
				}
				else if (Operators.CompareString(payFreq, "M", false) == 0)
				{
					if (vdblPensionablePay >= this.WorkplacePensionQualEarnLETMonthly)
					{
						if (vdblPensionablePay > this.WorkplacePensionQualEarnUETMonthly)
						{
							result = this.WorkplacePensionQualEarnUETMonthly - this.WorkplacePensionQualEarnLETMonthly;
						}
						else
						{
							result = vdblPensionablePay - this.WorkplacePensionQualEarnLETMonthly;
						}
					}
					// For monthly pay, PensWks of 3 or 6 replaces the monthly result with the
					// quarterly or half-yearly thresholds.
					if ((double)this.PensWks == 3.0)
					{
						result = 0.0;
						if (vdblPensionablePay >= this.WorkplacePensionQualEarnLETQuarterly)
						{
							if (vdblPensionablePay > this.WorkplacePensionQualEarnUETQuarterly)
							{
								result = this.WorkplacePensionQualEarnUETQuarterly - this.WorkplacePensionQualEarnLETQuarterly;
							}
							else
							{
								result = vdblPensionablePay - this.WorkplacePensionQualEarnLETQuarterly;
							}
						}
					}
					if ((double)this.PensWks == 6.0)
					{
						result = 0.0;
						if (vdblPensionablePay >= this.WorkplacePensionQualEarnLETBiannually)
						{
							if (vdblPensionablePay > this.WorkplacePensionQualEarnUETBiannually)
							{
								result = this.WorkplacePensionQualEarnUETBiannually - this.WorkplacePensionQualEarnLETBiannually;
							}
							else
							{
								result = vdblPensionablePay - this.WorkplacePensionQualEarnLETBiannually;
							}
						}
					}
				}
				else if (Operators.CompareString(payFreq, "A", false) == 0 && vdblPensionablePay >= this.WorkplacePensionQualEarnLETAnnually)
				{
					if (vdblPensionablePay > this.WorkplacePensionQualEarnUETAnnually)
					{
						result = this.WorkplacePensionQualEarnUETAnnually - this.WorkplacePensionQualEarnLETAnnually;
					}
					else
					{
						result = vdblPensionablePay - this.WorkplacePensionQualEarnLETAnnually;
					}
				}
				result2 = result;
				this.PAYErr = 0;
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
			return result2;
		}

		/// <summary>
		/// launches and PAYE calculation to see if current pensionable pay rate takes the employee from higher rate down to basic rate of tax.. if so all emplyment income is covered by pension contributions
		/// and the employer should consider the contributions to be
		/// made net of basic rate tax relief
		/// </summary>
		/// <param name="vdblPensionablePay"></param>
		/// <returns></returns>
		private double AdjustPensionablePayByBasicRateOfTax(double vdblPensionablePay)
		{
			double result = 0.0;
			ProjectData.ClearProjectError();
			try
			{
				this.PAYErr = 32767;
				this.Tax();
				double dblPayLessBasicRateTax = 0.0;
				if (this.PAYErr == 0)
				{
					double taxRate = this.get_TaxRate(1);
					dblPayLessBasicRateTax = vdblPensionablePay - vdblPensionablePay * (taxRate / 100.0);
				}
				result = dblPayLessBasicRateTax;
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
			return result;
		}

		public void NET2GROSS(bool vblnNICalcWeekly = false, string vstrPayFrequency = "", int vintenmNetToGrossPensionOperation = 0)
		{
			// blnBeforeFirstMatch is true until one extra pass has recalculated pensions on the grossed-up pay.
			// After that, the next match ends the loop.
			bool blnBeforeFirstMatch = true;
			// Keep the pensionable pay from before the loop. When AdjPens is set, each pass
			// rebuilds PensPay from this base plus the current adjustment rather than adding to
			// the previous pass's value.
			decimal decBasePensPay = this.PensPay;
			this.N2GPayAdj = 0m;
			ProjectData.ClearProjectError();
			try
			{
				// The first call seeds the adjustment with the target net pay itself. Later calls
				// with a non-zero N2GCnt start the adjustment from zero instead.
				if (this.N2GCnt == 0)
				{
					this.N2GPayAdj = this.TargetNetPay;
					this.N2GCnt = checked((short)(this.N2GCnt + 1));
				}
				while (true)
				{
					if (this.AdjPens != 0)
					{
						this.PensPay = decimal.Add(decBasePensPay, this.N2GPayAdj);
					}
					// When NI is worked weekly, tax runs under the caller's pay frequency and NIC
					// runs under "W". PayFreq is reset at the top of every pass and is left as "W"
					// on exit.
					if (vblnNICalcWeekly)
					{
						this.PayFreq = vstrPayFrequency;
					}
					if (!this.GrossUpableAddition)
					{
						// In operation 2, pensions are skipped on the first pass and only
						// recalculated after the first match. Operations 0 and 1 recalculate
						// pensions on every pass. Other values never recalculate here.
						if (!blnBeforeFirstMatch && vintenmNetToGrossPensionOperation == 2)
						{
							this.SetPenionablePay(false);
							this.Pension();
						}
						else if (vintenmNetToGrossPensionOperation == 0 || vintenmNetToGrossPensionOperation == 1)
						{
							this.SetPenionablePay(false);
							this.Pension();
						}
					}
					if (this.PAYErr != 0)
					{
						return;
					}
					this.Tax();
					if (this.PAYErr != 0)
					{
						return;
					}
					if (vblnNICalcWeekly)
					{
						this.PayFreq = "W";
					}
					this.NIC();
					if (this.PAYErr != 0)
					{
						return;
					}
					if (this.TaxYear > 1999 && this.SLoanInd != 0)
					{
						this.SLoan();
					}
					if (this.PAYErr != 0)
					{
						return;
					}
					// Net pay is all additions plus basic pay, less employee pensions 1 to 4, the
					// four deduction groups, the gross-up adjustment, tax, employee NI paid,
					// brought-forward employee NI and the student loan.
					this.NetPay = decimal.Subtract(decimal.Add(decimal.Subtract(decimal.Subtract(decimal.Add(decimal.Subtract(decimal.Subtract(decimal.Subtract(decimal.Subtract(decimal.Subtract(decimal.Subtract(decimal.Subtract(decimal.Subtract(decimal.Add(decimal.Add(decimal.Add(decimal.Add(this.BasicPay, this.PayTaxNIC), this.PayTaxNoNIC), this.PayNoTaxNIC), this.PayNoTaxNoNIC), this.EePens1), this.EePens2), this.EePens3), this.EePens4), this.DedTaxNIC), this.DedTaxNoNIC), this.DedNoTaxNIC), this.DedNoTaxNoNIC), this.N2GPayAdj), this.TaxTP), this.NIEEPaid), this.BFNIEE), this.SLoanDedn);
					// Stop once net pay is within half a penny of the target. Otherwise the gap is
					// added to the gross-up adjustment, so a net pay 12.40 short raises the next
					// pass's adjustment by 12.40.
					if (Math.Abs(Convert.ToDouble(decimal.Subtract(this.NetPay, this.TargetNetPay))) >= 0.005)
					{
						this.N2GPayAdj = decimal.Add(this.N2GPayAdj, decimal.Subtract(this.TargetNetPay, this.NetPay));
						this.N2GCnt = checked((short)(this.N2GCnt + 1));
						// Cap the gross-up at 100 passes. PAYErr 95 means it did not converge. The
						// counter is a short, and the checked add throws on overflow, which the
						// catch turns into PAYErr 99.
						if (this.N2GCnt > 100)
						{
							this.PAYErr = 95;
							return;
						}
					}
					else
					{
						if (this.GrossUpableAddition)
						{
							break;
						}
						if (!blnBeforeFirstMatch)
						{
							break;
						}
						// In operation 2, employee pensions are recomputed on the grossed-up pay
						// and then taken off the target. The loop then grosses up again so
						// take-home pay covers the contributions.
						if (vintenmNetToGrossPensionOperation == 2)
						{
							// Clear the threshold flags so that the recalculation applies the
							// qualifying-earnings thresholds again to the new pay.
							this.EEPensionablePayAdjustedByQEThresholds = false;
							this.ERPensionablePayAdjustedByQEThresholds = false;
							this.SetPenionablePay(true);
							this.Pension();
							this.TargetNetPay = decimal.Subtract(decimal.Subtract(decimal.Subtract(decimal.Subtract(this.TargetNetPay, this.EePens1), this.EePens2), this.EePens3), this.EePens4);
							blnBeforeFirstMatch = false;
						}
						else
						{
							// In other operations a second pass is needed only when scheme 3
							// pensions are based on the auto-enrolment lower and upper thresholds.
							// Otherwise the first match is final.
							if (!(this.EECalcAELowerAndUpper3 | this.ERCalcAELowerAndUpper3))
							{
								break;
							}
							this.EEPensionablePayAdjustedByQEThresholds = false;
							this.ERPensionablePayAdjustedByQEThresholds = false;
							this.SetPenionablePay(true);
							this.Pension();
							blnBeforeFirstMatch = false;
						}
					}
				}
				this.PAYErr = 0;
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// Copies the current gross-up adjustment into each scheme's pensionable pay. This only
		/// happens for schemes that use no threshold-based or basic-rate-net basis, unless
		/// vblnSetPensionablePay forces all of them. Several conditions test the same flag twice,
		/// which has no effect.
		/// </summary>
		public void SetPenionablePay(bool vblnSetPensionablePay)
		{
			ProjectData.ClearProjectError();
			try
			{
				if (!this.EeGrossLessBasicRateTax1 && !this.EeCalcAboveLEL1 && !this.EeCalcBetweenLELandUAP1 && !this.EeCalcBetweenLELandUEL1 || vblnSetPensionablePay)
				{
					this.EePensPay1 = Convert.ToDouble(this.N2GPayAdj);
					this.PensPay = this.N2GPayAdj;
				}
				if (!this.ErCalcAboveLEL1 && !this.ErGrossLessBasicRateTax1 && !this.ErCalcBetweenLELandUAP1 && !this.ErCalcBetweenLELandUEL1 || vblnSetPensionablePay)
				{
					this.PensPay = this.N2GPayAdj;
					this.ErPensPay1 = Convert.ToDouble(this.N2GPayAdj);
				}
				if (!this.EeGrossLessBasicRateTax2 && !this.EeCalcBetweenLELandUAP2 && !this.EeCalcBetweenLELandUEL2 && !this.EeGrossLessBasicRateTax2 && !this.EeCalcBetweenLELandUAP2 && !this.EeCalcBetweenLELandUEL2 && !this.EeCalcAboveLEL2 || vblnSetPensionablePay)
				{
					this.PensPay2 = this.N2GPayAdj;
					this.EePensPay2 = Convert.ToDouble(this.N2GPayAdj);
				}
				if (!this.ErGrossLessBasicRateTax2 && !this.ErCalcBetweenLELandUAP2 && !this.ErCalcBetweenLELandUEL2 && !this.ErGrossLessBasicRateTax2 && !this.ErCalcBetweenLELandUAP2 && !this.ErCalcBetweenLELandUEL2 && !this.ErCalcAboveLEL2 || vblnSetPensionablePay)
				{
					this.PensPay2 = this.N2GPayAdj;
					this.ErPensPay2 = Convert.ToDouble(this.N2GPayAdj);
				}
				// One scheme-3 test also sets the pension 4 employee pay. Pension 4 has no test of
				// its own.
				if (!this.EECalcAELowerAndUpper3 && !this.EeGrossLessBasicRateTax3 && !this.EeCalcBetweenLELandUAP3 && !this.EeCalcBetweenLELandUEL3 && !this.EeGrossLessBasicRateTax3 && !this.EeCalcBetweenLELandUAP3 && !this.EeCalcBetweenLELandUEL3 && !this.EeCalcAboveLEL3 || vblnSetPensionablePay)
				{
					this.PensPay3 = this.N2GPayAdj;
					this.EePensPay3 = Convert.ToDouble(this.N2GPayAdj);
					this.EePensPay4 = Convert.ToDouble(this.N2GPayAdj);
				}
				if (!this.ERCalcAELowerAndUpper3 && !this.ErGrossLessBasicRateTax3 && !this.ErCalcBetweenLELandUAP3 && !this.ErCalcBetweenLELandUEL3 && !this.ErGrossLessBasicRateTax3 && !this.ErCalcBetweenLELandUAP3 && !this.ErCalcBetweenLELandUEL3 && !this.ErCalcAboveLEL3 || vblnSetPensionablePay)
				{
					this.ErPensPay3 = Convert.ToDouble(this.N2GPayAdj);
					this.PensPay3 = this.N2GPayAdj;
				}
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// The PIN issuer's RSA public key (XML). It is not part of these files and no key is made
		/// here, so no PIN can be verified and REGCHECK fails.
		/// </summary>
		private const string mstr_PIN_ISSUER_KEY = "";

		/// <summary>
		/// The registration check that every calculation begins with: PAYErr 0 when the PIN is
		/// verified, otherwise 99 and nothing is calculated. A PIN is issued for one product
		/// (single-user 7003 or multi-user 7004), the tax years of this build and one licence, as
		/// "product-years-licence-signature", the signature being the issuer's RSA (SHA-256)
		/// signature of "product-years-licence", verified with the issuer's public key.
		/// </summary>
		private void REGCHECK()
		{
			this.PAYErr = 99;
			try
			{
				string[] parts = Strings.Split(Strings.Trim(this.PIN), "-");
				if (parts.Length != 4 || (parts[0] != mlng_PAYEDLL_PRODUCT_NO_SINGLE_USER.ToString() && parts[0] != mlng_PAYEDLL_PRODUCT_NO_MULTI_USER.ToString()) || parts[1] != mstr_CURRENT_TAX_YEARS || mstr_PIN_ISSUER_KEY.Length == 0)
				{
					return;
				}
				using (RSA rsa = RSA.Create())
				{
					rsa.FromXmlString(mstr_PIN_ISSUER_KEY);
					if (rsa.VerifyData(Encoding.ASCII.GetBytes(parts[0] + "-" + parts[1] + "-" + parts[2]), Convert.FromBase64String(parts[3]), HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1))
					{
						this.PAYErr = 0;
					}
				}
			}
			catch (Exception)
			{
				this.PAYErr = 99;
			}
		}

		/// <summary>
		/// Runs the registration check and gives TaxYear's place in the tables (2010/11 is 0), or
		/// -1 when the check fails (PAYErr 99) or the year is not held (PAYErr 1).
		/// </summary>
		private int BeginYear()
		{
			this.REGCHECK();
			if (this.PAYErr == 99)
			{
				return -1;
			}
			if (this.TaxYear < mlng_EARLIEST_TAX_YEAR || this.TaxYear > mlng_CURRENT_TAX_YEAR)
			{
				this.PAYErr = 1;
				return -1;
			}
			return this.TaxYear - mlng_EARLIEST_TAX_YEAR;
		}

		/// <summary>
		/// Loads tax year y's tables. Tax bands and rates run from 1 (basic rate) to Gpointer; the
		/// NI thresholds stand where enumNIBandInfoByTaxYear puts them; NICRates holds per NI
		/// letter (column = its place in the alphabet) the rates of row 1 employee PT to UEL,
		/// 2 employee above UEL, 3 employer ST to UEL, 4 employer above UEL, 5 employee and
		/// 6 employer contracted-out rebate on LEL to UAP.
		/// </summary>
		private void SetTables(int y)
		{
			this.Gpointer = 3;
			// The overriding limit of K-code tax: at most this % of the period's pay.
			this.MaxRate = 50;
			this.mintTaxBand[1] = mint_BASIC_RATE_BAND[y];
			this.mintTaxBand[2] = mint_HIGHER_RATE_LIMIT;
			double[] rates = { 0, 20, 40, mdbl_ADDITIONAL_RATE[y] };
			for (int i = 1; i <= 3; i++)
			{
				// From 2016/17 a Scottish taxpayer's tax is the Scottish rate (10%) plus the rest
				// of the UK's rates less 10 points.
				this.mdblTaxRate[i] = this.mdblSTaxRate[i] = rates[i];
				this.mdblSRITRate[i] = y >= 6 ? 10 : 0;
				this.mdblRestOfUKRate[i] = rates[i] - this.mdblSRITRate[i];
			}
			int[] place = this.NIBandPlaces();
			for (int i = 0; i < 5; i++)
			{
				this.mintNICBandW[place[i]] = mint_NI_THRESHOLDS[y, i];
				this.mintNICBandM[place[i]] = mint_NI_THRESHOLDS[y, i + 5];
				this.mintNICBandA[place[i]] = mint_NI_THRESHOLDS[y, i + 10];
			}
			// Letters: A standard, B reduced, C over pension age, J deferred, M/Z under 21 (from
			// 2015/16), H apprentice under 25 (2016/17), X none; contracted out D, E, L (to
			// 2015/16), I, K under 21 (2015/16), F, G, S money purchase (to 2011/12). The employer
			// pays nothing to the UEL for under-21s and apprentices.
			foreach (char c in "ABCDEFGHIJKLMSXZ")
			{
				string s = c.ToString();
				int n = c - 'A' + 1;
				this.mdblNICRates[1, n] = "BEG".Contains(s) ? mdbl_NI_RATES[y, 1] : "JLZK".Contains(s) ? mdbl_NI_RATES[y, 2] : "CSX".Contains(s) ? 0 : mdbl_NI_RATES[y, 0];
				this.mdblNICRates[2, n] = "CSX".Contains(s) ? 0 : mdbl_NI_RATES[y, 2];
				this.mdblNICRates[3, n] = "MZHIKX".Contains(s) ? 0 : mdbl_NI_RATES[y, 3];
				this.mdblNICRates[4, n] = s == "X" ? 0 : mdbl_NI_RATES[y, 3];
				this.mdblNICRates[5, n] = "DLIK".Contains(s) ? mdbl_NI_RATES[y, 4] : s == "F" ? mdbl_NI_RATES[y, 6] : 0;
				this.mdblNICRates[6, n] = "DELIK".Contains(s) ? mdbl_NI_RATES[y, 5] : "FGS".Contains(s) ? mdbl_NI_RATES[y, 7] : 0;
			}
		}

		/// <summary>
		/// Where LEL, PT, ST, UAP and UEL stand in the NICBand tables for TaxYear.
		/// </summary>
		private int[] NIBandPlaces()
		{
			if (this.TaxYear >= 2015)
			{
				return new[] { (int)enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band1_LEL, (int)enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band2_PT, (int)enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band3_ST, (int)enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band4_UAP, (int)enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band5_UEL };
			}
			int first = (int)enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band1_LEL - 1;
			return new[] { (int)enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band1_LEL - first, (int)enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band3_PT - first, (int)enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band2_ST - first, (int)enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band4_UAP - first, (int)enumNIBandInfoByTaxYear.Yr_2011_2012_To_2014_2015_Band5_UEL - first };
		}

		/// <summary>
		/// Pay periods in a tax year for PayFreq (W, 2, 4 weekly; M monthly; A annual), 0 if not known.
		/// </summary>
		private int PeriodsPerYear()
		{
			string payFreq = this.PayFreq;
			return payFreq == "W" || payFreq == "2" || payFreq == "4" ? 52 : payFreq == "M" ? 12 : payFreq == "A" ? 1 : 0;
		}

		/// <summary>
		/// Weeks (weekly pay) or months (monthly pay) in this pay period: 2 or 4 for two- and
		/// four-weekly pay, else PayWks (at least 1); 1 for annual pay.
		/// </summary>
		private int PeriodUnits()
		{
			string payFreq = this.PayFreq;
			return payFreq == "2" ? 2 : payFreq == "4" ? 4 : payFreq == "A" || this.PayWks < 1 ? 1 : this.PayWks;
		}

		private decimal TaxablePay()
		{
			// Pensions 1 and 2, and 3 and its AVC (4) under a net pay arrangement, come off before tax.
			decimal pens = this.EePens1 + this.EePens2 + (this.NetPayArrangementPens3 ? this.EePens3 + this.EePens4 : 0m);
			return this.BasicPay + this.PayTaxNIC + this.PayTaxNoNIC + this.N2GPayAdj - this.DedTaxNIC - this.DedTaxNoNIC - pens;
		}

		private decimal NIPay()
		{
			return this.BasicPay + this.PayTaxNIC + this.PayNoTaxNIC + this.N2GPayAdj - this.DedTaxNIC - this.DedNoTaxNIC;
		}

		/// <summary>
		/// Runs the whole period: pensions, tax, NI, student loan, then net pay as NET2GROSS
		/// works it.
		/// </summary>
		public void PAYE()
		{
			ProjectData.ClearProjectError();
			try
			{
				if (this.BeginYear() < 0)
				{
					return;
				}
				this.Pension();
				if (this.PAYErr == 0)
				{
					this.Tax();
				}
				if (this.PAYErr == 0)
				{
					this.NIC();
				}
				if (this.PAYErr == 0 && this.SLoanInd != 0)
				{
					this.SLoan();
				}
				if (this.PAYErr == 0)
				{
					this.NetPay = this.BasicPay + this.PayTaxNIC + this.PayTaxNoNIC + this.PayNoTaxNIC + this.PayNoTaxNoNIC - this.EePens1 - this.EePens2 - this.EePens3 - this.EePens4 - this.DedTaxNIC - this.DedTaxNoNIC - this.DedNoTaxNIC - this.DedNoTaxNoNIC + this.N2GPayAdj - this.TaxTP - this.NIEEPaid + this.BFNIEE - this.SLoanDedn;
				}
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
		}

		public bool Tax_DisplayInput()
		{
			MessageBox.Show(string.Format("Tax year {0}\r\nPay frequency {1}\r\nPeriod {2}\r\nTax code {3}\r\nBasis {4}\r\nTaxable pay {5}\r\nPay to date b/f {6}\r\nTax paid b/f {7}", this.TaxYear, this.PayFreq, this.TaxWM, this.TaxCode, this.TaxBasis, this.TaxablePay(), this.BFPayTD, this.BFTaxPaid), "Tax input");
			return true;
		}

		public bool Tax_DisplayOutput()
		{
			MessageBox.Show(string.Format("Pay to date {0}\r\nFree pay to date {1}\r\nAdditional pay to date {2}\r\nTaxable pay to date {3}\r\nTax due to date {4}\r\nTax this period {5}\r\nTax paid to date {6}\r\nRefund held {7}", this.CFPayTD, this.FreePayTD, this.AddPayTD, this.TaxPayTD, this.TaxDueTD, this.TaxTP, this.CFTaxPaid, this.RebateHeld), "Tax output");
			return true;
		}

		/// <summary>
		/// Income tax for the period by the exact percentage method. The code: an S prefix
		/// (Scottish taxpayer); NT, BR, D0, D1 (no tax, or one rate on all pay), K and a number
		/// (pay added), or a number and a suffix letter (allowance); W1, M1 or X for the week
		/// 1/month 1 basis, which TaxBasis other than 0, and weeks 53 to 56, also give. The
		/// allowance is number × 10 + 9 a year, one period's share rounded up to the penny; taxable
		/// pay goes down to the pound, band limits to date up to the pound, tax down to the penny.
		/// PAYErr 2: pay frequency or period (TaxWM) not valid; 3: tax code not valid.
		/// </summary>
		public void Tax()
		{
			ProjectData.ClearProjectError();
			try
			{
				int y = this.BeginYear();
				if (y < 0)
				{
					return;
				}
				this.SetTables(y);
				this.EmergencyTaxCode = (mint_PERSONAL_ALLOWANCE[y] / 10).ToString() + "L";
				int perYear = this.PeriodsPerYear();
				int period = perYear == 1 ? 1 : this.TaxWM;
				if (perYear == 0 || period < 1 || period > (perYear == 52 ? 56 : perYear))
				{
					this.PAYErr = 2;
					return;
				}
				Match code = Regex.Match(Strings.Replace(Strings.UCase(Strings.Trim(this.TaxCode)), " ", ""), "^(S?)(?:(NT|BR|D0|D1)|K(\\d+)|(\\d+)[LMNPTVY])(W1|M1|X)?$");
				if (!code.Success)
				{
					this.PAYErr = 3;
					return;
				}
				bool scottish = code.Groups[1].Length > 0;
				int flat = code.Groups[2].Success ? Array.IndexOf(new[] { "NT", "BR", "D0", "D1" }, code.Groups[2].Value) : -1;
				bool k = code.Groups[3].Success;
				int number = k ? int.Parse(code.Groups[3].Value) : code.Groups[4].Success ? int.Parse(code.Groups[4].Value) : 0;
				bool week1 = this.TaxBasis != 0 || period > perYear || code.Groups[5].Success;
				int units = week1 ? this.PeriodUnits() : period;
				decimal pay = this.TaxablePay();
				this.CFPayTD = this.BFPayTD + pay;
				decimal payTD = week1 ? pay : this.CFPayTD;
				decimal adjust = number == 0 ? 0m : Math.Ceiling((number * 10 + 9) * 100m / perYear) / 100m * units;
				this.FreePayTD = k || flat >= 0 ? 0m : adjust;
				this.AddPayTD = k ? adjust : 0m;
				decimal taxable = Math.Max(0m, Math.Truncate(payTD - this.FreePayTD + this.AddPayTD));
				this.TaxPayTD = taxable;
				double[] rates = scottish ? this.mdblSTaxRate : this.mdblTaxRate;
				decimal due = 0m, srit = 0m;
				for (int i = 1; i <= this.Gpointer; i++)
				{
					decimal lower = i == 1 ? 0m : Math.Ceiling(this.mintTaxBand[i - 1] * (decimal)units / perYear);
					decimal upper = i == this.Gpointer ? taxable : Math.Ceiling(this.mintTaxBand[i] * (decimal)units / perYear);
					decimal slice = flat >= 0 ? (i == flat ? taxable : 0m) : Math.Max(0m, Math.Min(taxable, upper) - lower);
					this.mdecTaxSplit[i] = slice * (decimal)rates[i] / 100m;
					this.mdecSRITTaxSplit[i] = scottish ? slice * (decimal)this.mdblSRITRate[i] / 100m : 0m;
					this.mdecRestOfUKTaxSplit[i] = scottish ? slice * (decimal)this.mdblRestOfUKRate[i] / 100m : 0m;
					due += this.mdecTaxSplit[i];
					srit += this.mdecSRITTaxSplit[i];
				}
				due = Math.Truncate(due * 100m) / 100m;
				this.TaxDueTD = due;
				decimal taxTP = week1 ? due : due - this.BFTaxPaid;
				// A K code may not take more than MaxRate % of the period's pay; the rest stays
				// due (CFKTax). A refund is held back while ZeroRebate is set.
				this.KTaxDue = k ? taxTP : 0m;
				this.KRegLimit = k ? Math.Truncate(Math.Max(0m, pay) * (decimal)this.MaxRate) / 100m : 0m;
				this.CFKTax = 0m;
				this.RebateHeld = 0m;
				if (k && taxTP > this.KRegLimit)
				{
					this.CFKTax = taxTP - this.KRegLimit;
					taxTP = this.KRegLimit;
				}
				if (taxTP < 0m && this.ZeroRebate != 0)
				{
					this.RebateHeld = -taxTP;
					taxTP = 0m;
				}
				this.TaxTP = taxTP;
				this.CFTaxPaid = this.BFTaxPaid + taxTP;
				this.SRITTaxTP = due == 0m ? 0m : Math.Round(taxTP * srit / due, 2);
				this.RestOfUKTaxTP = scottish ? taxTP - this.SRITTaxTP : 0m;
				this.PAYErr = 0;
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// Class 1 NI for the period on NICode. Directors (Director not 0) pay on their earnings
		/// to date in the annual earnings period, cut to the weeks left from the week of
		/// appointment (DirDate); earnings under another letter earlier in the year take the lower
		/// bands first. PAYErr 2: pay frequency not known; 4: letter not valid for the year with
		/// NIContOut.
		/// </summary>
		public void NIC()
		{
			ProjectData.ClearProjectError();
			try
			{
				int y = this.BeginYear();
				if (y < 0)
				{
					return;
				}
				this.SetTables(y);
				string code = Strings.UCase(Strings.Trim(this.NICode));
				if (!this.ValidNICodeForContractedOutFlag(code, this.NIContOut != 0, this.TaxYear))
				{
					this.PAYErr = 4;
					return;
				}
				decimal[] t = this.NIThresholds(this.Director != 0);
				if (t == null)
				{
					this.PAYErr = 2;
					return;
				}
				this.NISecondaryThresholdGreaterThanPrimaryThreshold = t[2] > t[1];
				int c = code[0] - 'A' + 1;
				decimal pay = this.NIPay();
				decimal[] f;
				if (this.Director != 0)
				{
					decimal before = this.BFNIPayTD + (this.SecondDirectorNICode || this.DirectorWithMoreThan2NICodes ? (decimal)this.PayonOtherNICodeForDirectorYTD : 0m);
					f = this.NIFigures(before + pay, t, c);
					decimal[] b = this.NIFigures(before, t, c);
					for (int i = 0; i < f.Length; i++)
					{
						f[i] -= b[i];
					}
				}
				else
				{
					if (this.NITableMethod)
					{
						pay = Conversions.ToDecimal(this.SetNIGrossPayForTableMethod(Convert.ToDouble(pay), this.PayFreq, this.mintNICBandW, this.mintNICBandM));
					}
					f = this.NIFigures(pay, t, c);
				}
				this.SetNIFigures(f);
				this.PAYErr = 0;
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// LEL, PT, ST, UAP, UEL for this pay period: the weekly ones times the weeks (one week
		/// with NISingleWeekCalc), the monthly ones times the months, the annual ones for annual
		/// pay and for directors, whose year runs from the week of appointment (DirDate). Null for
		/// a pay frequency not known.
		/// </summary>
		private decimal[] NIThresholds(bool vblnDirector)
		{
			int[] band = this.PayFreq == "M" ? this.mintNICBandM : this.mintNICBandW;
			int units = this.NISingleWeekCalc ? 1 : this.PeriodUnits();
			if (vblnDirector && this.DirDate > 1)
			{
				band = this.mintNICBandW;
				units = Math.Max(1, 53 - this.DirDate);
			}
			else if (vblnDirector || this.PayFreq == "A")
			{
				band = this.mintNICBandA;
				units = 1;
			}
			else if (this.PeriodsPerYear() == 0)
			{
				return null;
			}
			int[] place = this.NIBandPlaces();
			decimal[] t = new decimal[5];
			for (int i = 0; i < 5; i++)
			{
				t[i] = band[place[i]] * units;
			}
			return t;
		}

		/// <summary>
		/// NI on pay with thresholds t (LEL, PT, ST, UAP, UEL) at NICRates column c; nothing below
		/// the LEL. In order: earnings 0 to the LEL, 1 LEL-PT, 2 PT-ST, 3 LEL-ST, 4 ST-PT,
		/// 5 PT-UAP, 6 ST-UAP, 7 ST-UEL, 8 UAP-UEL, 9 above UEL; employee NI 10 PT-UAP,
		/// 11 UAP-UEL, 12 above UEL; employer NI 13 ST-UAP, 14 UAP-UEL, 15 above UEL; rebates on
		/// LEL-UAP 16 employee, 17 employer; 18 employee NI, 19 the employee rebate on PT-UAP,
		/// set against it, 20 employee NI net; 21 employer NI, 22 employer NI net of its rebate and
		/// of the employee rebate on LEL-PT. Amounts are rounded to the penny, half a penny down.
		/// </summary>
		private decimal[] NIFigures(decimal vdecPay, decimal[] t, int c)
		{
			decimal[] f = new decimal[23];
			if (vdecPay < t[0])
			{
				return f;
			}
			Func<decimal, decimal, decimal> s = (a, b) => Math.Max(0m, Math.Min(vdecPay, b) - a);
			Func<decimal, int, decimal> ni = (e, row) => Math.Ceiling(e * (decimal)this.mdblNICRates[row, c] - 0.5m) / 100m;
			f[0] = t[0];
			f[1] = s(t[0], t[1]);
			f[2] = s(t[1], t[2]);
			f[3] = s(t[0], t[2]);
			f[4] = s(t[2], t[1]);
			f[5] = s(t[1], t[3]);
			f[6] = s(t[2], t[3]);
			f[7] = s(t[2], t[4]);
			f[8] = s(t[3], t[4]);
			f[9] = s(t[4], decimal.MaxValue);
			f[10] = ni(f[5], 1);
			f[11] = ni(f[8], 1);
			f[12] = ni(f[9], 2);
			f[13] = ni(f[6], 3);
			f[14] = ni(f[8], 3);
			f[15] = ni(f[9], 4);
			f[16] = ni(f[1], 5) + ni(f[5], 5);
			f[17] = ni(s(t[0], t[3]), 6);
			f[18] = f[10] + f[11] + f[12];
			f[19] = Math.Min(ni(f[5], 5), f[18]);
			f[20] = f[18] - f[19];
			f[21] = f[13] + f[14] + f[15];
			f[22] = f[21] - f[17] - (f[16] - f[19]);
			return f;
		}

		private void SetNIFigures(decimal[] f)
		{
			this.UP2LELEarn = f[0];
			this.LEL2PriTEarn = this.LEL2EeTEarn = f[1];
			this.PriT2SecTEarn = this.EeT2ErTEarn = f[2];
			this.LEL2SecTEarn = f[3];
			this.SecT2PriTEarn = f[4];
			this.PriT2UAPEarn = this.ET2UAPEarn = f[5];
			this.SecT2UAPEarn = f[6];
			this.SecT2UELEarn = this.ErT2UELEarn = f[7];
			this.UAP2UELEarn = f[8];
			this.AboveUEL = f[9];
			this.NIEEuptoUAP = f[10];
			this.NIEEUAPtoUEL = f[11];
			this.NIEEUptoUEL = f[10] + f[11];
			this.NIEEAboveUEL = f[12];
			this.NIERuptoUAP = f[13];
			this.NIERUAPtoUEL = f[14];
			this.NIERAboveUEL = f[15];
			this.NIEeRebateBeforeAdjustment = f[16];
			this.NIErRebateBeforeAdjustment = this.NIErRebate = f[17];
			this.NIEE = f[18];
			this.NIEeRebate = f[19];
			this.NIEeRebatePaidToEr = f[16] - f[19];
			this.NIEENet = this.NIEEPaid = f[20];
			this.NIER = f[21];
			this.NIERNet = f[22];
			this.TotNI = f[20] + f[22];
		}

		/// <summary>
		/// Pay as the NI tables take it: from the LEL to the UEL pay falls in whole-pound steps,
		/// worked at the middle of each step (250.99 is taken as 250.50) and never beyond the UEL;
		/// other pay is taken as it is. The LEL and UEL stand at the same places in both layouts of
		/// enumNIBandInfoByTaxYear.
		/// </summary>
		public object SetNIGrossPayForTableMethod(double vdblGrossPay, string vstrPayFrequency, int[] vintNIBandW, int[] vintNIBandM)
		{
			int lel = (int)enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band1_LEL, uel = (int)enumNIBandInfoByTaxYear.Yr_2015_2016_Onwards_Band5_UEL;
			int[] band = vstrPayFrequency == "M" ? vintNIBandM : vintNIBandW;
			int weeks = vstrPayFrequency == "2" ? 2 : vstrPayFrequency == "4" ? 4 : 1;
			if (vstrPayFrequency == "A" || vdblGrossPay < band[lel] * weeks || vdblGrossPay > band[uel] * weeks)
			{
				return vdblGrossPay;
			}
			return Math.Min(Math.Floor(vdblGrossPay) + 0.5, band[uel] * weeks);
		}

		/// <summary>
		/// Pensions: pensionable pay of each scheme and side on the basis its flags choose
		/// (EePensPay1 … ErPensPay3; pension 4, the AVC, follows the employee side of scheme 3),
		/// then the contributions by PensionCalculation, and for pension 3 and its AVC outside a
		/// net pay arrangement the basic-rate relief HMRC adds (relief at source). Also fills the
		/// auto-enrolment thresholds (WorkplacePensions).
		/// </summary>
		public void Pension()
		{
			ProjectData.ClearProjectError();
			try
			{
				int y = this.BeginYear();
				if (y < 0)
				{
					return;
				}
				this.SetTables(y);
				this.WorkplacePensions();
				if (this.PAYErr != 0)
				{
					return;
				}
				this.EePensPay1 = this.PensionBasis(this.PensPay, this.EeGrossLessBasicRateTax1, this.EeCalcBetweenLELandUAP1, this.EeCalcBetweenLELandUEL1, this.EeCalcAboveLEL1);
				this.ErPensPay1 = this.PensionBasis(this.PensPay, this.ErGrossLessBasicRateTax1, this.ErCalcBetweenLELandUAP1, this.ErCalcBetweenLELandUEL1, this.ErCalcAboveLEL1);
				this.EePensPay2 = this.PensionBasis(this.PensPay2, this.EeGrossLessBasicRateTax2, this.EeCalcBetweenLELandUAP2, this.EeCalcBetweenLELandUEL2, this.EeCalcAboveLEL2);
				this.ErPensPay2 = this.PensionBasis(this.PensPay2, this.ErGrossLessBasicRateTax2, this.ErCalcBetweenLELandUAP2, this.ErCalcBetweenLELandUEL2, this.ErCalcAboveLEL2);
				// Pay already cut to the qualifying earnings band stays until NET2GROSS clears the flags.
				if (!this.EEPensionablePayAdjustedByQEThresholds)
				{
					this.EePensPay3 = this.EePensPay4 = this.PensionBasis(this.PensPay3, this.EeGrossLessBasicRateTax3, this.EeCalcBetweenLELandUAP3, this.EeCalcBetweenLELandUEL3, this.EeCalcAboveLEL3);
				}
				if (!this.ERPensionablePayAdjustedByQEThresholds)
				{
					this.ErPensPay3 = this.PensionBasis(this.PensPay3, this.ErGrossLessBasicRateTax3, this.ErCalcBetweenLELandUAP3, this.ErCalcBetweenLELandUEL3, this.ErCalcAboveLEL3);
				}
				if (!this.CalculateAEPensionablePayAdjustByThresholds())
				{
					return;
				}
				// PensionCalculation takes schemes 1, 3 and 4 from PensPay and scheme 2 from
				// PensPay2 for both sides, so each side's pay is put there in turn.
				decimal pensPay = this.PensPay, pensPay2 = this.PensPay2;
				this.EePens1 = this.ErPens1 = this.EePens2 = this.ErPens2 = 0m;
				decimal Calc(string vstrScheme, double vdblPay, double vdblPay2, Func<decimal> result)
				{
					this.PensPay = (decimal)vdblPay;
					this.PensPay2 = (decimal)vdblPay2;
					bool b = false;
					double d = 0;
					this.PensionCalculation(ref b, ref vstrScheme, ref b, ref d, ref d, ref b, ref d, ref d, ref b, ref b, ref b, ref b, ref b, ref b);
					return result();
				}
				decimal ee1 = Calc(this.Pens1Scheme, this.EePensPay1, 0, () => this.EePens1), er1 = Calc(this.Pens1Scheme, this.ErPensPay1, 0, () => this.ErPens1);
				decimal ee2 = Calc(this.Pens2Scheme, 0, this.EePensPay2, () => this.EePens2), er2 = Calc(this.Pens2Scheme, 0, this.ErPensPay2, () => this.ErPens2);
				decimal ee3 = Calc("", this.EePensPay3, 0, () => this.EePens3), ee4 = Calc("", this.EePensPay4, 0, () => this.EePens4), er3 = Calc("", this.ErPensPay3, 0, () => this.ErPens3);
				this.PensPay = pensPay;
				this.PensPay2 = pensPay2;
				this.EePens1 = ee1;
				this.ErPens1 = er1;
				this.EePens2 = ee2;
				this.ErPens2 = er2;
				this.EePens3 = ee3;
				this.EePens4 = ee4;
				this.ErPens3 = er3;
				decimal relief = this.NetPayArrangementPens3 ? 0m : (decimal)(this.get_TaxRate(1) / (100 - this.get_TaxRate(1)));
				this.EePens3GovPenContribution = Convert.ToDouble(Math.Round(ee3 * relief, 2));
				this.AVCGovPenContribution = Convert.ToDouble(Math.Round(ee4 * relief, 2));
				this.PAYErr = 0;
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// A scheme's pensionable pay: the pay less basic-rate tax, the part between the LEL and
		/// the UAP or the UEL, the part above the LEL, or the pay itself.
		/// </summary>
		private double PensionBasis(decimal vdecPay, bool vblnGrossLessBasicRateTax, bool vblnLELandUAP, bool vblnLELandUEL, bool vblnAboveLEL)
		{
			double pay = Convert.ToDouble(vdecPay);
			if (vblnGrossLessBasicRateTax)
			{
				return this.AdjustPensionablePayByBasicRateOfTax(pay);
			}
			decimal[] t = this.NIThresholds(false);
			if (t == null || !(vblnLELandUAP || vblnLELandUEL || vblnAboveLEL))
			{
				return pay;
			}
			double top = vblnLELandUAP ? (double)t[3] : vblnLELandUEL ? (double)t[4] : double.MaxValue;
			return Math.Max(0.0, Math.Min(pay, top) - (double)t[0]);
		}

		/// <summary>
		/// Scheme 3 on the auto-enrolment basis: each side's pensionable pay becomes the part of
		/// PensPay3 between the qualifying earnings thresholds, once; the
		/// …PensionablePayAdjustedByQEThresholds flags record that it is done.
		/// </summary>
		public bool CalculateAEPensionablePayAdjustByThresholds()
		{
			if (this.BeginYear() < 0)
			{
				return false;
			}
			if (this.EECalcAELowerAndUpper3 && !this.EEPensionablePayAdjustedByQEThresholds)
			{
				this.EePensPay3 = this.EePensPay4 = this.PensionablePayBetweenQEThresholds(Convert.ToDouble(this.PensPay3));
				this.EEPensionablePayAdjustedByQEThresholds = this.PAYErr == 0;
			}
			if (this.ERCalcAELowerAndUpper3 && !this.ERPensionablePayAdjustedByQEThresholds && this.PAYErr == 0)
			{
				this.ErPensPay3 = this.PensionablePayBetweenQEThresholds(Convert.ToDouble(this.PensPay3));
				this.ERPensionablePayAdjustedByQEThresholds = this.PAYErr == 0;
			}
			return this.PAYErr == 0;
		}

		/// <summary>
		/// Auto-enrolment thresholds of TaxYear (none before 2012/13): the lower and upper
		/// qualifying earnings thresholds are the NI LEL and UEL, the trigger its own; two- and
		/// four-weekly figures are the weekly ones times 2 and 4, quarterly and half-yearly ones
		/// the annual one divided and rounded up.
		/// </summary>
		public void WorkplacePensions()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			int ae = y >= 2 ? 1 : 0;
			double[] Periods(double vdblAnnual, double vdblWeekly, double vdblMonthly)
			{
				return new[] { vdblAnnual, vdblWeekly, vdblMonthly, vdblWeekly * 2, vdblWeekly * 4, Math.Ceiling(vdblAnnual / 4), Math.Ceiling(vdblAnnual / 2) };
			}
			double[] l = Periods(ae * mint_NI_THRESHOLDS[y, 10], ae * mint_NI_THRESHOLDS[y, 0], ae * mint_NI_THRESHOLDS[y, 5]);
			double[] u = Periods(ae * mint_NI_THRESHOLDS[y, 14], ae * mint_NI_THRESHOLDS[y, 4], ae * mint_NI_THRESHOLDS[y, 9]);
			double[] g = Periods(mint_AE_TRIGGER[y, 0], mint_AE_TRIGGER[y, 1], mint_AE_TRIGGER[y, 2]);
			this.WorkplacePensionQualEarnLETAnnually = l[0]; this.WorkplacePensionQualEarnLETWeekly = l[1]; this.WorkplacePensionQualEarnLETMonthly = l[2]; this.WorkplacePensionQualEarnLET2Weekly = l[3]; this.WorkplacePensionQualEarnLET4Weekly = l[4]; this.WorkplacePensionQualEarnLETQuarterly = l[5]; this.WorkplacePensionQualEarnLETBiannually = l[6];
			this.WorkplacePensionQualEarnUETAnnually = u[0]; this.WorkplacePensionQualEarnUETWeekly = u[1]; this.WorkplacePensionQualEarnUETMonthly = u[2]; this.WorkplacePensionQualEarnUET2Weekly = u[3]; this.WorkplacePensionQualEarnUET4Weekly = u[4]; this.WorkplacePensionQualEarnUETQuarterly = u[5]; this.WorkplacePensionQualEarnUETBiannually = u[6];
			this.WorkplacePensionAutoEnroleTriggerAnnually = g[0]; this.WorkplacePensionAutoEnroleTriggerWeekly = g[1]; this.WorkplacePensionAutoEnroleTriggerMonthly = g[2]; this.WorkplacePensionAutoEnroleTrigger2Weekly = g[3]; this.WorkplacePensionAutoEnroleTrigger4Weekly = g[4]; this.WorkplacePensionAutoEnroleTriggerQuarterly = g[5]; this.WorkplacePensionAutoEnroleTriggerBiannually = g[6];
		}

		/// <summary>
		/// Student loan deduction (when SLoanInd is set): 9% of the period's NI earnings above its
		/// share of the plan's annual threshold, in whole pounds. Plan 2 starts in 2016/17.
		/// </summary>
		public void SLoan()
		{
			ProjectData.ClearProjectError();
			try
			{
				int y = this.BeginYear();
				if (y < 0)
				{
					return;
				}
				this.SLoanAnnualThreshPlan1 = mint_SLOAN_PLAN1_THRESHOLD[y];
				this.SLoanRecoveryRatePlan1 = 9m;
				this.SLoanAnnualThreshPlan2 = y >= 6 ? 21000m : 0m;
				this.SLoanRecoveryRatePlan2 = y >= 6 ? 9m : 0m;
				this.SLoanDedn = 0m;
				int perYear = this.PeriodsPerYear();
				if (perYear == 0)
				{
					this.PAYErr = 2;
					return;
				}
				bool plan2 = this.StudentLoanPlanType == (int)qgenmStudentLoanPlanType.qgenmStudentLoanPlanType2;
				decimal rate = plan2 ? this.SLoanRecoveryRatePlan2 : this.SLoanRecoveryRatePlan1;
				if (this.SLoanInd != 0 && rate > 0m)
				{
					decimal threshold = Math.Truncate((plan2 ? this.SLoanAnnualThreshPlan2 : this.SLoanAnnualThreshPlan1) * 100m / perYear) / 100m * this.PeriodUnits();
					this.SLoanDedn = Math.Max(0m, Math.Truncate((this.NIPay() - threshold) * rate / 100m));
				}
				this.PAYErr = 0;
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
		}

		/// <summary>
		/// SSP: earnings threshold (the weekly LEL), weekly rate and last year's (2009/10's was the
		/// same as 2010/11's); to 2013/14 the percentage threshold scheme refunded in full the SSP
		/// above 13% of the month's NI.
		/// </summary>
		public void SSPRATES()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			this.SSPEarnThresh = mint_NI_THRESHOLDS[y, 0];
			this.SSPWklyRate = mdec_SSP_RATE[y];
			this.SSPWklyRateLastYear = mdec_SSP_RATE[Math.Max(0, y - 1)];
			this.SSPReimburseThresh = y < 4 ? 13m : 0m;
			this.SSPReclaimRate = y < 4 ? 100m : 0m;
			this.SSPPIWLinkDays = 56;
			this.SSPWaitingDays = 3;
			this.SSPMaxWeeksSSPPayable = 28;
		}

		/// <summary>
		/// SMP: 6 weeks at 90% of average weekly earnings, 33 at the flat rate (or 90% if less);
		/// small employers recover 100% plus NI compensation (4.5% in 2010/11, then 3%), others 92%.
		/// </summary>
		public void SMPRATES()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			this.SMPHigher = 90m;
			this.SMPLower = mdec_STATUTORY_FLAT_RATE[y];
			this.SMPWeeksatHigherRate = 6;
			this.SMPWeeksatStandardRate = 33;
			this.SMPPriorWeeksofEmployment = 26;
			this.SMPMaxKITDays = 10;
			this.SMPSERReclaim = 100m;
			this.SMPSERNIComp = y == 0 ? 4.5m : 3m;
			this.SMPNoSERReclaim = 92m;
			this.SMPNoSERNIComp = 0m;
		}

		/// <summary>
		/// SAP: 39 weeks at the flat rate (or 90% of earnings if less); from 2015/16 the first 6 at
		/// 90%, as SMP.
		/// </summary>
		public void SAPRATES()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			this.SAPHigher = 90m;
			this.SAPLower = mdec_STATUTORY_FLAT_RATE[y];
			this.SAPWeeksatHigherRate = y >= 5 ? 6 : 0;
			this.SAPWeeksatStandardRate = y >= 5 ? 33 : 39;
			this.SAPPriorWeeksofEmployment = 26;
			this.SAPMaxKITDays = 10;
		}

		// Statutory paternity pay (SPP, ordinary OSPP and on adoption SPPA): 2 weeks at the flat
		// rate (or 90% of earnings if less).
		public void SPPRATES()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			this.SPPHigher = 90m;
			this.SPPLower = mdec_STATUTORY_FLAT_RATE[y];
			this.SPPWeeksatHigherRate = 0;
			this.SPPWeeksatStandardRate = 2;
			this.SPPPriorWeeksofEmployment = 26;
			this.SPPMaxKITDays = 0;
		}

		public void OSPPRATES()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			this.OSPPHigher = 90m;
			this.OSPPLower = mdec_STATUTORY_FLAT_RATE[y];
			this.OSPPWeeksatHigherRate = 0;
			this.OSPPWeeksatStandardRate = 2;
			this.OSPPPriorWeeksofEmployment = 26;
			this.OSPPMaxKITDays = 0;
		}

		public void SPPARATES()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			this.SPPAHigher = 90m;
			this.SPPALower = mdec_STATUTORY_FLAT_RATE[y];
			this.SPPAWeeksatHigherRate = 0;
			this.SPPAWeeksatStandardRate = 2;
			this.SPPAPriorWeeksofEmployment = 26;
			this.SPPAMaxKITDays = 0;
		}

		/// <summary>
		/// Additional SPP, for babies due from April 2011 to April 2015: up to 19 weeks at the flat
		/// rate (or 90% of earnings if less); nil in other years.
		/// </summary>
		public void ASPPRATES()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			bool held = y >= 1 && y <= 5;
			this.ASPPHigher = held ? 90m : 0m;
			this.ASPPLower = held ? mdec_STATUTORY_FLAT_RATE[y] : 0m;
			this.ASPPWeeksatHigherRate = 0;
			this.ASPPWeeksatStandardRate = held ? 19 : 0;
			this.ASPPPriorWeeksofEmployment = held ? 26 : 0;
			this.ASPPMaxKITDays = held ? 10 : 0;
		}

		/// <summary>
		/// Shared parental pay, from 2015/16: up to 37 weeks at the flat rate (or 90% of earnings if
		/// less), 20 shared parental leave in touch (SPLIT) days; nil before.
		/// </summary>
		public void SharedParentalPayRates()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			bool held = y >= 5;
			this.SharedParentalPayHigher = held ? 90m : 0m;
			this.SharedParentalPayLower = held ? mdec_STATUTORY_FLAT_RATE[y] : 0m;
			this.SharedParentalPayWeeksatHigherRate = 0;
			this.SharedParentalPayWeeksatStandardRate = held ? 37 : 0;
			this.SharedParentalPayPriorWeeksofEmployment = held ? 26 : 0;
			this.SharedParentalPayMaxSplitDays = held ? 20 : 0;
		}

		// Minimum wage rates before and after the October uprating (mdec_NMW).
		public void NMWRATES()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return;
			}
			this.NMWAPreOct = mdec_NMW[y, 0];
			this.NMW1821PreOct = mdec_NMW[y, 1];
			this.NMW1617PreOct = mdec_NMW[y, 2];
			this.NMWApprenticePreOct = mdec_NMW[y, 3];
			this.NLWPreOct = mdec_NMW[y, 4];
			this.NMWAPostOct = mdec_NMW[y, 5];
			this.NMW1821PostOct = mdec_NMW[y, 6];
			this.NMW1617PostOct = mdec_NMW[y, 7];
			this.NMWApprenticePostOct = mdec_NMW[y, 8];
			this.NLWPostOct = mdec_NMW[y, 9];
		}

		/// <summary>
		/// Contracted-out money-purchase (COMP) rebates of scheme 1 into EePens1 and ErPens1, on
		/// the period's NI earnings between the LEL and the UAP; COMP ended in April 2012, so from
		/// 2012/13 they are nil.
		/// </summary>
		public bool COMP()
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return false;
			}
			decimal earnings = Convert.ToDecimal(this.CalculateCOMPEarnings(Convert.ToDouble(this.NIPay())));
			this.EePens1 = Math.Ceiling(earnings * (decimal)mdbl_NI_RATES[y, 6] - 0.5m) / 100m;
			this.ErPens1 = Math.Ceiling(earnings * (decimal)mdbl_NI_RATES[y, 7] - 0.5m) / 100m;
			return this.PAYErr == 0;
		}

		public double CalculateCOMPEarnings(double vdblEarnings)
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return 0.0;
			}
			this.SetTables(y);
			decimal[] t = this.NIThresholds(false);
			if (t == null)
			{
				this.PAYErr = 2;
				return 0.0;
			}
			return vdblEarnings < (double)t[0] ? 0.0 : Math.Min(vdblEarnings, (double)t[3]) - (double)t[0];
		}

		public double Truncate(double vdblNumberToTruncate, int vlngDecimalPlaces)
		{
			decimal scale = (decimal)Math.Pow(10, vlngDecimalPlaces);
			return (double)(Math.Truncate((decimal)vdblNumberToTruncate * scale) / scale);
		}

		/// <summary>
		/// The rank of an NI letter in the order in which a director's earnings under several
		/// letters take up the bands: 1 contracted out (their rebates start at the LEL; with
		/// vblnAPP, A, B and J too, as for a member of an appropriate personal pension), 2 the
		/// other paying letters, 3 C, 4 X; 0 for a letter not known.
		/// </summary>
		public int NICodeRank(string vstrNICode, bool vblnAPP = true)
		{
			string c = Strings.UCase(Strings.Trim(vstrNICode));
			if (c.Length != 1)
			{
				return 0;
			}
			if ("DELIKFGS".Contains(c) || (vblnAPP && "ABJ".Contains(c)))
			{
				return 1;
			}
			return "ABJMZH".Contains(c) ? 2 : c == "C" ? 3 : c == "X" ? 4 : 0;
		}

		/// <summary>
		/// Whether an NI letter exists in a tax year with the contracted-out flag given:
		/// contracted out D, E, L to 2015/16, F, G, S to 2011/12, I, K in 2015/16; not contracted
		/// out A, B, C, J, X, and M, Z from 2015/16, H from 2016/17.
		/// </summary>
		public bool ValidNICodeForContractedOutFlag(string vstrNICodeLetter, bool vblnContractedOut, int vintTaxYear)
		{
			string c = Strings.UCase(Strings.Trim(vstrNICodeLetter));
			string letters = vblnContractedOut ? (vintTaxYear <= 2015 ? "DEL" : "") + (vintTaxYear <= 2011 ? "FGS" : "") + (vintTaxYear == 2015 ? "IK" : "") : "ABCJX" + (vintTaxYear >= 2015 ? "MZ" : "") + (vintTaxYear >= 2016 ? "H" : "");
			return c.Length == 1 && letters.Contains(c);
		}

		/// <summary>
		/// A director on a deferred letter (J, L, Z, K) pays on the year's earnings to date: NI
		/// to date on the earnings before (vobjPreviousDirNICYTD) and this period's (vobjPAYEX),
		/// less the NI paid before, gives this period's figures, added to rcolOutputTPDirNics.
		/// PAYErr 4: not a deferred letter valid for the year.
		/// </summary>
		public bool CalculateDirNICForDeferredCode(PAYEX vobjPAYEX, clsDirNIC vobjPreviousDirNICYTD, ref clsDirNICs rcolOutputTPDirNics)
		{
			int y = this.BeginYear();
			if (y < 0)
			{
				return false;
			}
			string code = Strings.UCase(Strings.Trim(vobjPAYEX.NICode));
			if (code.Length != 1 || !"JLZK".Contains(code) || !this.ValidNICodeForContractedOutFlag(code, vobjPAYEX.NIContOut != 0, this.TaxYear))
			{
				this.PAYErr = 4;
				return false;
			}
			vobjPAYEX.TaxYear = this.TaxYear;
			vobjPAYEX.SetTables(y);
			decimal pay = vobjPAYEX.NIPay();
			decimal[] f = vobjPAYEX.NIFigures(vobjPreviousDirNICYTD.NIPay + pay, vobjPAYEX.NIThresholds(true), code[0] - 'A' + 1);
			if (rcolOutputTPDirNics == null)
			{
				rcolOutputTPDirNics = new clsDirNICs();
			}
			rcolOutputTPDirNics.Add(new clsDirNIC { NICode = code, NIPay = pay, NIEE = f[20] - vobjPreviousDirNICYTD.NIEE, NIER = f[22] - vobjPreviousDirNICYTD.NIER });
			return true;
		}
	}
}
