/*
 * Pairs a decimal amount with a text label through getter/setter pairs; the text starts empty
 * rather than null.
 */
using System;

namespace Tool_Core.ALVOVIA.Model.SzenarioDaten
{
    public class EinnahmeImAlter
    {

	private decimal einnahme;
	private String text = string.Empty;

	public decimal getEinnahme() {
		return einnahme;
	}

	public void setEinnahme(decimal value) {
		einnahme = value;
	}

	public string getText() {
		return text;
	}

	public void setText(string value) {
		text = value;
	}

    }
}
