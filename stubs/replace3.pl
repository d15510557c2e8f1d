#!/usr/bin/perl
# Stand-in for replace3.pl, the conversion-table step of 柱抽出ユーティリティ after hashira3.pl.
#   replace3.pl PARA TMP OUT KTABLE GTABLE  (F_Hashira3ExecutePerl2; an empty or missing table is none)
#   replace3.pl PARA  (F_BatSavePara's .bat: converts H3 in place, tables H10 fields 2, 3 when field 1 is 1)
# Texts, tables and PARA (.hsr) are UTF-8 (a leading BOM is skipped). Rules:
# - Table lines as F_MakePerlFromTable reads them: blank lines and lines starting with # skipped, lines without
#   TAB or ／ skipped; before<TAB>after (else before／after); 【改行】 is \n, \u and \_ escapes get their
#   backslash doubled; each line is Perl's s/before/after/g, applied in table order to each line of the text,
#   without its line break unless before holds \n.
# - Pages come from hashira3.pl's marks (\x01N\x02 page N, \x03..\x04 a head's text); the marks are removed.
#   The odd table (KTABLE) converts odd pages, the even one (GTABLE) even pages; the odd one both when H10
#   field 4 is True; with H4 奇 (偶) even (odd) pages are not converted; text before the first page is not.
#   With H20 field 1 not False (柱内だけを変換) only the heads' text is converted. Without a table it copies.
# - It writes no sub.pl.
use strict; use warnings; use utf8;
sub slurp { open my $f, '<:encoding(UTF-8)', $_[0] or die "$_[0]: $!\n"; local $/; my $t = <$f>; ($t // '') =~ s/^\x{FEFF}//r }
my %H; for (split /\r?\n/, slurp($ARGV[0])) { my @f = split /\t/, $_, -1; $H{$f[0]} = [@f, ('') x 8] }
sub h { exists $H{$_[0]} ? $H{$_[0]}[$_[1]] : '' }
my ($in, $out, @t) = @ARGV > 1 ? @ARGV[1 .. 4] : (h('H3', 1), h('H3', 1), h('H10', 1) eq '1' ? (h('H10', 2), h('H10', 3)) : ());
$t[1] = $t[0] if lc h('H10', 4) eq 'true';
sub table {
    my $f = shift; return undef unless defined $f && $f ne '' && -f $f;
    my $code = '';
    for (split /\r?\n/, slurp($f)) {
        next if /^#/ || !/\t|／/;
        my ($a, $b) = /\t/ ? split /\t/, $_, -1 : split /／/, $_, -1;
        for ($a, $b) { s/【改行】/\\n/g; s/([^\\]*)\\[uU]([0-9a-fA-F])/$1\\\\u$2/g; s/([^\\]*)\\_([a-zA-Z])/$1\\\\_$2/g }
        $code .= $a =~ /\\n/ ? "s/$a/$b/g;\n" : "if (s/(\\r?\\n)\\z//) { my \$e = \$1; s/$a/$b/g; \$_ .= \$e } else { s/$a/$b/g }\n";
    }
    my $sub = eval "no strict; no warnings; sub {\n$code}" or die $@; $sub;
}
my @T = (table($t[0]), table($t[1]));
my $mode = h('H4', 1);
my $only = exists $H{H20} && lc h('H20', 1) ne 'false';
my ($o, $pg, $head) = ('', undef, 0);
for my $tok (split /(\x01\d+\x02|\x03|\x04)/, slurp($in)) {
    if ($tok =~ /^\x01(\d+)\x02$/) { $pg = $1 } elsif ($tok eq "\x03") { $head = 1 } elsif ($tok eq "\x04") { $head = 0 }
    else {
        my $i = defined $pg ? $pg % 2 ? 0 : 1 : -1;
        my $t = $i >= 0 && (!$only || $head) && $mode ne ('偶', '奇')[$i] ? $T[$i] : undef;
        $o .= $t ? join '', map { $t->(); $_ } $tok =~ /[^\n]*\n|[^\n]+/g : $tok;
    }
}
open my $f, '>:encoding(UTF-8)', $out or die "$out: $!\n"; print $f $o; close $f;
