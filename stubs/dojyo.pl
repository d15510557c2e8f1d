# Stand-in for dojyo.pl, Pickup3's ditto job (F_PickUp3DojyoPerl): dojyo.pl IN OUT MARK
# Writes the text with each <C SAMn>項目<C /SAMn> replaced by its item, or by MARK when the item
# equals the previous item of the same n. UTF-8 in and out.
my ($in, $out, $mark) = @ARGV;
open my $i, '<', $in or die "$in: $!\n";
my $t = do { local $/; <$i> };
my %prev;
$t =~ s{<C SAM(\d)>(.*?)<C /SAM\1>}{
    my ($n, $item) = ($1, $2);
    my $same = defined $prev{$n} && $prev{$n} eq $item;
    $prev{$n} = $item;
    $same ? $mark : $item
}gse;
open my $o, '>', $out or die "$out: $!\n";
print $o $t;
