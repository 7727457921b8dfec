using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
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
				decimal num = 0.005m;
				vstrSchemeTypeLetter = Strings.UCase(vstrSchemeTypeLetter);
				this.PAYErr = 0;
				string text = vstrSchemeTypeLetter;
				if (Operators.CompareString(text, "A", false) == 0)
				{
					// A zero PercFlag means the contribution is a percentage of pensionable pay.
					// Otherwise it is a fixed amount per week, multiplied by PensWks with the
					// weeks truncated to a whole number.
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, num), 100m)), 100m);
					}
					else
					{
						this.EePens1 = decimal.Multiply(this.Pens1EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens1ErPerc == 0m)
					{
						this.ErPens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1ErCont), 100m);
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, num), 100m)), 100m);
					}
					else
					{
						this.ErPens1 = decimal.Multiply(this.Pens1ErCont, (decimal)((int)this.PensWks));
					}
				}
				else if (Operators.CompareString(text, "B", false) == 0)
				{
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, num), 100m)), 100m);
					}
					else
					{
						this.EePens1 = decimal.Multiply(this.Pens1EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens1ErPerc == 0m)
					{
						this.ErPens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1ErCont), 100m);
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, num), 100m)), 100m);
					}
					else
					{
						this.ErPens1 = decimal.Multiply(this.Pens1ErCont, (decimal)((int)this.PensWks));
					}
				}
				else if (Operators.CompareString(text, "C", false) == 0)
				{
					this.COMP();
				}
				else if (Operators.CompareString(text, "D", false) == 0)
				{
					this.COMP();
					// Keep the COMP results as rebates, then add them on top of the scheme's own
					// rates.
					this.EeRebate = this.EePens1;
					this.ErRebate = this.ErPens1;
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, num), 100m)), 100m);
					}
					else
					{
						this.EePens1 = decimal.Multiply(this.Pens1EeCont, (decimal)((int)this.PensWks));
					}
					this.EePens1 = decimal.Add(this.EePens1, this.EeRebate);
					if (this.Pens1ErPerc == 0m)
					{
						this.ErPens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1ErCont), 100m);
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, num), 100m)), 100m);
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
				else if (Operators.CompareString(text, "E", false) == 0)
				{
					this.COMP();
					this.EeRebate = this.EePens1;
					this.ErRebate = this.ErPens1;
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, num), 100m)), 100m);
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
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, num), 100m)), 100m);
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
				else if (Operators.CompareString(text, "H", false) == 0 || Operators.CompareString(text, "I", false) == 0)
				{
					if (this.Pens1EePerc == 0m)
					{
						this.EePens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1EeCont), 100m);
						this.EePens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens1, num), 100m)), 100m);
					}
					else
					{
						this.EePens1 = decimal.Multiply(this.Pens1EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens1ErPerc == 0m)
					{
						this.ErPens1 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens1ErCont), 100m);
						this.ErPens1 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens1, num), 100m)), 100m);
					}
					else
					{
						this.ErPens1 = decimal.Multiply(this.Pens1ErCont, (decimal)((int)this.PensWks));
					}
				}
				else if (Operators.CompareString(text, "F", false) == 0)
				{
					if (this.Pens2EePerc == 0m)
					{
						this.EePens2 = decimal.Divide(decimal.Multiply(this.PensPay2, this.Pens2EeCont), 100m);
						this.EePens2 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens2, num), 100m)), 100m);
					}
					else
					{
						this.EePens2 = decimal.Multiply(this.Pens2EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens2ErPerc == 0m)
					{
						this.ErPens2 = decimal.Divide(decimal.Multiply(this.PensPay2, this.Pens2ErCont), 100m);
						this.ErPens2 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens2, num), 100m)), 100m);
					}
					else
					{
						this.ErPens2 = decimal.Multiply(this.Pens2ErCont, (decimal)((int)this.PensWks));
					}
				}
				else if (Operators.CompareString(text, "G", false) == 0)
				{
					if (this.Pens2EePerc == 0m)
					{
						this.EePens2 = decimal.Divide(decimal.Multiply(this.PensPay2, this.Pens2EeCont), 100m);
						this.EePens2 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens2, num), 100m)), 100m);
					}
					else
					{
						this.EePens2 = decimal.Multiply(this.Pens2EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens2ErPerc == 0m)
					{
						this.ErPens2 = decimal.Divide(decimal.Multiply(this.PensPay2, this.Pens2ErCont), 100m);
						this.ErPens2 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens2, num), 100m)), 100m);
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
						this.EePens3 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens3, num), 100m)), 100m);
					}
					else
					{
						this.EePens3 = decimal.Multiply(this.Pens3EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens4EePerc == 0m)
					{
						this.EePens4 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens4EeCont), 100m);
						this.EePens4 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens4, num), 100m)), 100m);
					}
					else
					{
						this.EePens4 = decimal.Multiply(this.Pens4EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens3ErPerc == 0m)
					{
						this.ErPens3 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens3ErCont), 100m);
						this.ErPens3 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens3, num), 100m)), 100m);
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
						this.EePens3 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens3, num), 100m)), 100m);
					}
					else
					{
						this.EePens3 = decimal.Multiply(this.Pens3EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens4EePerc == 0m)
					{
						this.EePens4 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens4EeCont), 100m);
						this.EePens4 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.EePens4, num), 100m)), 100m);
					}
					else
					{
						this.EePens4 = decimal.Multiply(this.Pens4EeCont, (decimal)((int)this.PensWks));
					}
					if (this.Pens3ErPerc == 0m)
					{
						this.ErPens3 = decimal.Divide(decimal.Multiply(this.PensPay, this.Pens3ErCont), 100m);
						this.ErPens3 = decimal.Divide(Conversion.Fix(decimal.Multiply(decimal.Add(this.ErPens3, num), 100m)), 100m);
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
					if ((double)this.PensWks == Conversions.ToDouble("3"))
					{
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
					if ((double)this.PensWks == Conversions.ToDouble("6"))
					{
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
			double result2;
			try
			{
				this.PAYErr = 32767;
				this.Tax();
				double num = 0.0;
				if (this.PAYErr == 0)
				{
					double taxRate = this.get_TaxRate(1);
					num = vdblPensionablePay - vdblPensionablePay * (taxRate / 100.0);
				}
				result = num;
			}
			catch (Exception projectError)
			{
				ProjectData.SetProjectError(projectError);
				this.PAYErr = 99;
				ProjectData.ClearProjectError();
			}
			result2 = result;
			return result2;
		}

		public void NET2GROSS(bool vblnNICalcWeekly = false, string vstrPayFrequency = "", int vintenmNetToGrossPensionOperation = 0)
		{
			// flag is true until one extra pass has recalculated pensions on the grossed-up pay.
			// After that, the next match ends the loop.
			bool flag = true;
			// Keep the pensionable pay from before the loop. When AdjPens is set, each pass
			// rebuilds PensPay from this base plus the current adjustment rather than adding to
			// the previous pass's value.
			decimal payAdjust = this.PensPay;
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
						this.PensPay = decimal.Add(payAdjust, this.N2GPayAdj);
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
						if (!flag && vintenmNetToGrossPensionOperation == 2)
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
						if (!flag)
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
							flag = false;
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
							flag = false;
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
	}
}
