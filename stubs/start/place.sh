#!/bin/sh
# Stand-ins for the five files the main form's load handler downloads from the maker's server when they are
# absent (src/Impozycjoner/Form_Glowna.8.vb). It checks SettingsFileWriter.BasePath + LookupText(n), where
# BasePath = LocalApplicationData/88480 and LookupText(n) is the decimal text of n, joined with no separator.
# Under Mono LocalApplicationData is $XDG_DATA_HOME or ~/.local/share. 119218 and 119246 are read as one-page
# PDFs (the sheet-number images, src/Impozycjoner/Form_PasekWykonaj.69.vb): blank one-page PDFs here; the other
# three are only checked for presence: empty files. Files already in place are left alone.
here=$(cd "$(dirname "$0")" && pwd)
base="${XDG_DATA_HOME:-$HOME/.local/share}/88480"
mkdir -p "$base"
for f in 119218.pdf 119246.pdf 181782 181910 182038; do
    [ -e "$base${f%.pdf}" ] || cp "$here/$f" "$base${f%.pdf}"
done
# The paper, plate and folding-default lists the load handler reads from the same folder (BasePath & "\Rozmiary_...")
# and that no part of the program writes: the program's default data files from src/Dane. A file named only by
# a number n is a marks-settings file the load handler opens as BasePath + LookupText(n): it goes next to the folder.
for f in "$here"/../../src/Dane/*; do
    n=$(basename "$f")
    case "$n" in
        *[!0-9]*) [ -e "$base/$n" ] || cp "$f" "$base/" ;;
        *) [ -e "$base$n" ] || cp "$f" "$base$n" ;;
    esac
done
# The options file the program options window reads on opening or closing before its own save has written one
# (BasePath & "opcje.txt"): empty.
[ -e "${base}opcje.txt" ] || : > "${base}opcje.txt"
# Folders the load handler lists and no part of the program creates (template and strip libraries).
mkdir -p "$base/bibliot_make" "$base/bibliot_cyfra" "${base}185500"
# The system fonts folder the font lists read (Environment.SpecialFolder.Fonts, ~/.fonts under Mono), *.ttf files
# directly in it: links to the installed TrueType fonts.
mkdir -p "$HOME/.fonts"
for f in /usr/share/fonts/truetype/*/*.ttf; do
    [ -e "$HOME/.fonts/$(basename "$f")" ] || ln -s "$f" "$HOME/.fonts/"
done
