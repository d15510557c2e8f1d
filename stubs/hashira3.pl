#!/usr/bin/perl
# Stand-in for hashira3.pl, the running-head (柱) script of 柱抽出ユーティリティ.
#   hashira3.pl PARA IN OUT  (F_Hashira3ExecutePerl2)    hashira3.pl PARA  (F_BatSavePara's .bat: IN, OUT = H2, H3)
# PARA is an .hsr as F_HsrSavePara3 writes it; IN, OUT and PARA are UTF-8 (a leading BOM is skipped). Rules:
# - A page starts at a page tag <C POSI ... p=N...> (N = its page number); following tags with the same N
#   continue that page. Text before the first tag is on no page: it gets no head, but its heads carry on.
#   The unit (scope) a head is taken from is the page, or, when H12 (the single-page radio) is not True, the
#   spread: pages pair up from the start page S (H14 if a number >= 0, else the first page of the text) as
#   (S,S+1),(S+2,S+3).. or, when H13 is True, (S),(S+1,S+2)... Every page, in any H4 mode, is a scope or in one.
# - Odd pages use the odd settings (H5 H6 H7 H9 H11 H21), even pages the even ones (H16 H17 H8 H18 H19 H22;
#   a missing H16-H19 takes H5 H6 H9 H11); with H4 全 and H15 True even pages use the odd ones. H4 奇/偶:
#   only odd/even pages get a head.
# - H5: lines of the scope (page tags left out) that start with / end with / contain the condition, or all
#   lines (全ての行の); from each, the text after the first Before (^ = line start) up to the next After
#   ($ = line end); lines without both, and empty texts, give nothing. Of these: all, the first N (先頭から)
#   or the last N (末尾から; N = the count, all if it is no number). H6 picks: 全同 (or no H6) all, 全逆 all
#   reversed, 始終同 first and last (one if only one), 始終逆 last and first, 最初 the first, 最後 the last;
#   they are joined with the between-heads text H9/H18.
# - No head in the scope: with H11/H19 0 (or 1 and H21/H22 field 1 = 1) the previous head (the last text
#   that the row condition and marks gave anywhere before the scope, range not applied); with 1 and 0:
#   nothing; with 1 and 2: the fixed text (field 2), or, when field 3 is True, the previous head while the
#   scope is at most N (field 4) scopes after the last scope that gave a head (the next scope is 1).
#   No head: nothing is inserted.
# - The head is S & AddBefore & heads & AddAfter & E, inserted right after the page's first tag. S, E are as
#   in F_SetPreviewAll: with H26 field 1 True, the H24 pairs when H23 is True, H24 field 1 not False and
#   H26 field 2 True (even: pair 2 unless H24 field 6 is True), else H26 fields 4,5 (odd) and 6,7 (even;
#   4,5 with H4 全 and H26 field 3); otherwise none. H1 field 2 other than 0 (or no H1) removes every page tag.
# - For replace3.pl (always with IN OUT; with PARA alone when H10 says a table follows) each page starts with
#   \x01N\x02 and AddBefore..AddAfter is put in \x03..\x04; replace3.pl removes these marks.
use strict; use warnings; use utf8; use POSIX 'floor';
sub slurp { open my $f, '<:encoding(UTF-8)', $_[0] or die "$_[0]: $!\n"; local $/; my $t = <$f>; ($t // '') =~ s/^\x{FEFF}//r }
sub is { lc($_[0] // '') eq 'true' }
my %H; for (split /\r?\n/, slurp($ARGV[0])) { my @f = split /\t/, $_, -1; $H{$f[0]} = [@f, ('') x 8] }
sub h { exists $H{$_[0]} ? $H{$_[0]}[$_[1]] : $_[2] // '' }
my ($in, $out) = @ARGV > 1 ? @ARGV[1, 2] : (h('H2', 1), h('H3', 1));
my $marks = @ARGV > 1 || (h('H10', 1) eq '1' && h('H10', 2) ne '');
my $mode = h('H4', 1) =~ /^[奇偶]$/ ? h('H4', 1) : '全';
my @D = (['', '全ての行の', '', '^', '$', '全ての', ''], ['', '全同'], ['', '', ''], ['', ''], ['', '0'], ['', '0', '<dm>', '', '']);
sub side {
    my @v = map { my $i = $_; (grep { defined } map { $H{$_} } split /\|/, $_[$i])[0] // $D[$i] } 0 .. 5;
    my ($r, $c, $a, $b, $u, $n) = @v;
    { row => $r->[1], cond => $r->[2], bef => $r->[3] eq '' ? '^' : $r->[3], aft => $r->[4] eq '' ? '$' : $r->[4],
      range => $r->[5], cnt => $r->[6], pick => $c->[1], pre => $a->[1], post => $a->[2], between => $b->[1],
      use => $u->[1] ne '0', how => $n->[1], fixed => $n->[2], jyoken => is($n->[3]), pages => $n->[4] };
}
my %S = (K => side(qw(H5 H6 H7 H9 H11 H21)), G => side(qw(H16|H5 H17|H6 H8 H18|H9 H19|H11 H22)));
$S{G} = $S{K} if $mode eq '全' && is(h('H15', 1));
my %SE = (K => ['', ''], G => ['', '']);
if (is(h('H26', 1))) {
    if (is(h('H23', 1)) && lc h('H24', 1, 'true') ne 'false' && is(h('H26', 2))) {
        $SE{K} = [h('H24', 2), h('H24', 3)]; $SE{G} = is(h('H24', 6, 'true')) ? $SE{K} : [h('H24', 4), h('H24', 5)];
    } else {
        $SE{K} = [h('H26', 4), h('H26', 5)]; $SE{G} = $mode eq '全' && is(h('H26', 3)) ? $SE{K} : [h('H26', 6), h('H26', 7)];
    }
}
sub heads {
    my ($s, @l) = @_; my ($c, @h) = $s->{cond};
    my $re = { '行末が' => qr/\Q$c\E\z/, '行中に' => qr/\Q$c/, '全ての行の' => qr/^/ }->{$s->{row}} // qr/^\Q$c/;
    for (grep { /$re/ } @l) {
        my $p = $s->{bef} eq '^' ? 0 : index($_, $s->{bef}); next if $p < 0; $p += length $s->{bef} if $s->{bef} ne '^';
        my $e = $s->{aft} eq '$' ? length : index($_, $s->{aft}, $p); next if $e < 0;
        push @h, substr($_, $p, $e - $p) if $e > $p;
    }
    my $n = $s->{cnt} =~ /^\d+$/ && $s->{cnt} < @h ? $s->{cnt} : @h;
    return (\@h, [$s->{range} eq '先頭から' ? @h[0 .. $n - 1] : $s->{range} eq '末尾から' ? @h[@h - $n .. $#h] : @h]);
}
sub choose {
    my ($p, @h) = @_;
    my @r = $p =~ /^始終/ ? (@h > 1 ? @h[0, -1] : @h) : $p eq '最初' ? $h[0] : $p eq '最後' ? $h[-1] : @h;
    $p =~ /^(全|始終)逆$/ ? reverse @r : @r;
}
my $text = slurp($in);
my @seg = split /(<C POSI\b[^>]*?\bp=(\d+)[^>]*>)/, $text, -1;
my (@pages, @scopes);
my $pre = shift @seg;
while (@seg) {
    my ($tag, $n, $c) = splice @seg, 0, 3;
    if (@pages && $pages[-1]{n} == $n) { push @{$pages[-1]{parts}}, $tag, $c } else { push @pages, { n => $n, parts => [$tag, $c] } }
}
my $start = h('H14', 1) =~ /^\d+$/ ? h('H14', 1) : @pages ? $pages[0]{n} : 1;
my $tan = h('H13', 1, 'True'); $tan = is($tan) || ($tan =~ /^-?\d+(\.\d+)?$/ && $tan != 0);
my $spread = exists $H{H12} && !is(h('H12', 1));
push @scopes, { pages => [], text => $pre };
for (@pages) {
    my $u = $spread ? floor(($_->{n} - $start + ($tan ? 1 : 0)) / 2) : $_->{n};
    push @scopes, { u => $u, pages => [], text => '' } unless @scopes > 1 && $scopes[-1]{u} == $u;
    push @{$scopes[-1]{pages}}, $_; my @p = @{$_->{parts}}; $scopes[-1]{text} .= join '', @p[grep { $_ % 2 } 0 .. $#p];
}
my (%carry, %since);
for my $sc (@scopes) {
    my @l = split /\r?\n/, $sc->{text};
    for my $x ('K', 'G') {
        my $s = $S{$x}; $since{$x}++;
        my ($all, $h) = heads($s, @l); my @h = @$h;
        if (!@h) {
            @h = ($carry{$x}) if defined $carry{$x} && (!$s->{use} || $s->{how} eq '1'
                || ($s->{how} eq '2' && $s->{jyoken} && $s->{pages} =~ /^\d+(\.\d+)?$/ && $since{$x} <= $s->{pages}));
            @h = ($s->{fixed}) if !@h && $s->{use} && $s->{how} eq '2';
        }
        $sc->{head}{$x} = @h ? $SE{$x}[0] . ($marks ? "\x03" : '') . $s->{pre} . join($s->{between}, choose($s->{pick}, @h))
            . $s->{post} . ($marks ? "\x04" : '') . $SE{$x}[1] : '';
        ($carry{$x}, $since{$x}) = ($all->[-1], 0) if @$all;
    }
}
my $o = $pre;
for my $sc (@scopes) {
    for my $pg (@{$sc->{pages}}) {
        my $x = $pg->{n} % 2 ? 'K' : 'G';
        my $hd = $mode eq '全' || $mode eq ($x eq 'K' ? '奇' : '偶') ? $sc->{head}{$x} : '';
        my @p = @{$pg->{parts}};
        $o .= "\x01$pg->{n}\x02" if $marks;
        $o .= (h('H1', 2, '1') ne '0' ? '' : $p[$_]) . ($_ ? '' : $hd) . $p[$_ + 1] for grep { !($_ % 2) } 0 .. $#p;
    }
}
open my $f, '>:encoding(UTF-8)', $out or die "$out: $!\n"; print $f $o; close $f;
