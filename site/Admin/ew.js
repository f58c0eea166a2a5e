// Client script of the dictionary grids: the functions that the grids' output calls.

var _width_multiplier = 10, _height_multiplier = 25; // editor size per textarea column and row

var ewLanguage = {
	phrases: { EnterRequiredField: "Please enter required field", ShowHighlight: "Show highlight", HideHighlight: "Hide highlight" },
	Phrase: function(id) { return this.phrases[id] || id; }
};

// A grid's page object; the grid's own script adds ValidateForm
function ew_Page(name) {
	this.Name = name;
	this.ValidateRequired = true;
}

function ew_HasValue(elm) {
	if (elm.type == "checkbox" || elm.type == "radio")
		return elm.checked;
	return String(elm.value).replace(/^\s+|\s+$/g, "") != "";
}

function ew_OnError(page, elm, msg) {
	alert(msg);
	if (elm.focus)
		elm.focus();
	return false;
}

function ew_CheckInteger(value) {
	return value == "" || /^[+-]?\d+$/.test(value);
}

// A rich-text editor: create() makes it (in a shown row only), save() writes its text back
var ew_DHTMLEditors = [];

function ew_DHTMLEditor(name, create) {
	this.name = name;
	this.active = false;
	this.create = create;
}

ew_DHTMLEditor.prototype.save = function() {
	if (this.active)
		CKEDITOR.instances[this.name].updateElement();
};

function ew_ReadOnlyTextArea(id, width, height) {
	var elm = document.getElementById(id);
	elm.readOnly = true;
	elm.style.width = width + "px";
	elm.style.height = height + "px";
}

// Creates the editors of the shown rows (the template row's names hold "$rowindex$")
function ew_CreateEditors() {
	for (var i = 0; i < ew_DHTMLEditors.length; i++) {
		var ed = ew_DHTMLEditors[i];
		if (!ed.active && ed.name.indexOf("$rowindex$") < 0)
			ed.create();
	}
}

// "Add Blank Row": a copy of the template row under the next row index
function ew_AddGridRow(link) {
	var fobj = link.closest("form"), tpl = link.closest("table.ewGrid").querySelector("tr.ewTemplate");
	var n = Number(fobj.key_count.value) + 1;
	var row = document.createElement("tr");
	row.innerHTML = tpl.innerHTML.replace(/\$rowindex\$/g, n);
	row.id = tpl.id.replace(/^r0_/, "r" + n + "_");
	row.setAttribute("data-rowindex", n);
	tpl.parentNode.insertBefore(row, tpl);
	fobj.key_count.value = n;
	// scripts copied as markup do not run: run the row's own (its editor) anew
	var scripts = row.getElementsByTagName("script");
	for (var i = 0; i < scripts.length; i++) {
		var s = document.createElement("script");
		s.text = scripts[i].text;
		scripts[i].parentNode.replaceChild(s, scripts[i]);
	}
	ew_CreateEditors();
}

// The delete link: marks the row deleted (a new row "insertdelete") and hides it
function ew_DeleteGridRow(link) {
	var row = link.closest("tr"), act = document.getElementById("k" + row.getAttribute("data-rowindex") + "_action");
	act.value = act.value == "insert" ? "insertdelete" : "delete";
	row.style.display = "none";
}

if (window.CKEDITOR)
	CKEDITOR.config.versionCheck = false;
document.addEventListener("DOMContentLoaded", ew_CreateEditors);
